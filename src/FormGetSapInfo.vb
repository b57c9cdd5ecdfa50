Public Class FormGetSapInfo
    Public Class SapInfoContainer
        Public ScreenNumber, Program, MessageID, MessageType, MessageNumber As String
    End Class

    Public SapInfoList As New List(Of SapInfoContainer)
    Private _canceled As Boolean = True

    Public Function ShowDialog() As SapInfoContainer
        Dim SapGuiApp As SAPFEWSELib.GuiApplication = GetObject("SAPGUI").GetScriptingEngine

        For Each Session As Object In SapGuiApp.Children
            For Each window As Object In Session.Children
                Dim info As New SapInfoContainer
                info.ScreenNumber = window.Info.ScreenNumber
                info.Program = window.Info.Program
                info.MessageID = Trim(window.FindById("wnd[0]/sbar").MessageID)
                info.MessageNumber = Trim(window.FindById("wnd[0]/sbar").MessageNumber)
                info.MessageType = Trim(window.FindById("wnd[0]/sbar").MessageType)
                ListBox1.Items.Add(window.Info.SystemName & ", Program: " & info.Program & ", ScreenNumber: " & info.ScreenNumber & ", Code: " & info.MessageID & ":" & info.MessageType & info.MessageNumber)
                SapInfoList.Add(info)
            Next
        Next

        If SapInfoList.Count = 1 Then
            Return SapInfoList(0)
        End If

        MyBase.ShowDialog()

        'CANCELED - return Nothing

        If _canceled OrElse ListBox1.SelectedIndex < 0 Then
            Return Nothing
        End If

        'NOT CANCELED

        Return SapInfoList(ListBox1.SelectedIndex)
    End Function

    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        _canceled = False
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub
End Class
