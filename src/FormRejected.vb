Imports ScanTX.Zebra
Public Class FormRejected

    Private Sub FormRejected_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BringToFront()
    End Sub

    Public Property ScannerController As clsZebraScanner
    Public Property Serialnumber As String


    Public Sub New()
        MyBase.New
        InitializeComponent()

        Me.ScannerController = Me.ScannerController
        Me.BringToFront()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub FormRejected_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A dialog only hides on closing. A dialog hidden instead of closed keeps its owner (the
        ' capture window) from closing under Mono.
        If Me.Modal Then Exit Sub
        ' A user close is cancelled so this instance survives and can be shown again.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
End Class
