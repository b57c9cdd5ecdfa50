''' <summary>
''' Lists the sessions of every SAP GUI connection and returns the scripting id of the one chosen.
''' </summary>
Public Class FormChooseSapGui
    Private ReadOnly _ids As New List(Of String)
    Private _canceled As Boolean = True

    ''' <summary>
    ''' Returns an id such as "/app/con[0]/ses[1]", or "" when no session was chosen.
    ''' </summary>
    Public Overloads Function ShowDialog(pApplication As SAPFEWSELib.GuiApplication) As String
        For Each connection As SAPFEWSELib.GuiConnection In pApplication.Children
            For Each session As SAPFEWSELib.GuiSession In connection.Children
                _ids.Add(session.Id)
                ListBoxSessions.Items.Add(session.Id & "  " & session.Info.SystemName & ", Program: " & session.Info.Program & ", ScreenNumber: " & session.Info.ScreenNumber)
            Next
        Next

        MyBase.ShowDialog()

        If _canceled OrElse ListBoxSessions.SelectedIndex < 0 Then
            Return ""
        End If
        Return _ids(ListBoxSessions.SelectedIndex)
    End Function

    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click, ListBoxSessions.DoubleClick
        _canceled = False
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub
End Class
