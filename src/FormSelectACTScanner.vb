''' <summary>
''' Lets the user pick a scanner and edit its settings in FormPandaSettings, then saves that
''' scanner. Only scanners whose PandaSetting has at least one send parameter are offered. Call the
''' ShowDialog overload that takes a list: it fills the combo box before it shows the form modally.
''' </summary>
Public Class FormSelectACTScanner
    Public Overloads Sub ShowDialog(pScanners As List(Of clsScanner))
        For Each lScanner In pScanners
            If lScanner.PandaSetting.SendParameters.Count > 0 Then ComboBoxACTScanners.Items.Add(lScanner)
        Next
        If ComboBoxACTScanners.Items.Count > 0 Then ComboBoxACTScanners.SelectedIndex = 0
        ShowDialog()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Try
            Using lFormPandaSettings As New FormPandaSettings
                Dim lScanner As clsScanner = ComboBoxACTScanners.SelectedItem

                ' If the settings form returns Nothing, the scanner keeps its old settings, but it
                ' is still saved.
                Dim lPanda As clsScanner.PandaSettings = lFormPandaSettings.ShowDialog(lScanner.PandaSetting, False, 1)
                If Not IsNothing(lPanda) Then
                    lScanner.PandaSetting = lPanda
                End If
                XmlObject(Of clsScanner).Save(lScanner)

                Me.Close()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
