Public Class clsTopMostMessageBox

    ''' <summary>
    ''' Owns the message box with a 1x1 TopMost form so the box opens above other applications'
    ''' windows. The call blocks until the box closes, and then the host form is disposed.
    ''' </summary>
    Public Shared Function Show(message As String, title As String, buttons As MessageBoxButtons, icons As MessageBoxIcon) As DialogResult
        ' Create a host form that is a TopMost window which will be the
        ' parent of the MessageBox.
        Dim topmostForm As Form = New Form() With {
            .Size = New Size(1, 1),
            .StartPosition = FormStartPosition.Manual
        }
        Dim rect As Rectangle = SystemInformation.VirtualScreen
        topmostForm.Location = New Point(rect.Right + 10, rect.Bottom + 10)
        topmostForm.Show()
        ' Make this form the active form and make it TopMost
        topmostForm.Focus()
        topmostForm.BringToFront()
        topmostForm.TopMost = True
        ' Finally show the MessageBox with the form just created as its owner
        Dim result As DialogResult = MessageBox.Show(
            topmostForm,
            message,
            title,
            buttons,
            icons)
        topmostForm.Dispose()
        Return result
    End Function
End Class
