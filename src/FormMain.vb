' Acts as a test window whose buttons build sample scanners, activities and transactions, save
' them through XmlObject(Of T), and open the select and alter dialogs for each kind of record.
' Saving and loading share the gui field. ButtonSave_Click stores the GUID of the activity it just
' wrote, and ButtonLoad_Click reads that activity back by the same key, so a save must happen
' first in the same session. Other buttons start and stop the SOAP server, and closing the form
' calls CleanupConnections.
Imports System.ServiceModel
Imports System.ServiceModel.Description

Public Class FormMain

    ''' <summary>
    ''' Cleanup runs on every close request, including ones that do not come from a button on this
    ''' form.
    ''' </summary>
    Private Sub FormMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        CleanupConnections()

    End Sub

    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ButtonShowScanners_Click(sender As Object, e As EventArgs) Handles ButtonShowScanners.Click

    End Sub

    ''' <summary>
    ''' Holds the GUID of the activity most recently written by ButtonSave_Click. It lives only as
    ''' long as this form instance, so after a restart the link to the saved activity is gone.
    ''' </summary>
    Dim gui As Guid

    ''' <summary>
    ''' Builds one activity holding two transactions of different types, saves each transaction and
    ''' then the activity, keeps the activity's GUID for ButtonLoad_Click, and echoes each
    ''' transaction as name;type.
    ''' </summary>
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click

        Dim activity As New clsActivity

        Dim tran1 As New clsTransaction
        tran1.TransactionName = "Trans1"
        tran1.TransactionType = clsTransaction.TransactionTypes.BatchInput

        Dim tran2 As New clsTransaction
        tran2.TransactionName = "Trans2"
        tran2.TransactionType = clsTransaction.TransactionTypes.GuiScripting

        activity.Transactions.Add(tran1)
        activity.Transactions.Add(tran2)

        ' The transactions are written as separate objects before the activity that contains them
        ' is saved.
        XmlObject(Of clsTransaction).Save(tran1)
        XmlObject(Of clsTransaction).Save(tran2)

        XmlObject(Of clsActivity).Save(activity)

        ' Kept so that ButtonLoad_Click can load by this key.
        gui = activity.GUID

        ' Positions 0 to Count - 1 are read through the activity's default indexer. With the two
        ' transactions added above, this shows two boxes, such as Trans1;BatchInput.
        For t As Integer = 0 To activity.Transactions.Count - 1
            MsgBox(activity(t).TransactionName & ";" & activity(t).TransactionType.ToString)
        Next

    End Sub

    Private Sub ButtonLoad_Click(sender As Object, e As EventArgs) Handles ButtonLoad.Click

        ' Relies on gui having been set by a save earlier in this session. A Nothing result ends
        ' the handler with a message and skips the loop.
        Dim activity As clsActivity = XmlObject(Of clsActivity).Load(gui)
        If IsNothing(activity) Then
            MsgBox("No activity saved yet.")
            Exit Sub
        End If

        For t As Integer = 0 To activity.Transactions.Count - 1
            MsgBox(activity(t).TransactionName & ";" & activity(t).TransactionType.ToString)
        Next

    End Sub

    ''' <summary>
    ''' Creates one scanner with two activities and saves both activities on their own before the
    ''' scanner. Nothing is shown or kept afterwards.
    ''' </summary>
    Private Sub ButtonNewScanner_Click(sender As Object, e As EventArgs) Handles ButtonNewScanner.Click

        Dim scanner As New clsScanner With {.ScannerName = "Scanner1", .Comment = "Comment1"}

        Dim activity As New clsActivity
        activity.ActivityName = "Activity1"
        activity.Comment = "Comment1"

        Dim activity2 As New clsActivity
        activity2.ActivityName = "Activity2"
        activity2.Comment = "Comment2"

        scanner.Activities.Add(activity)
        scanner.Activities.Add(activity2)

        XmlObject(Of clsActivity).Save(activity)
        XmlObject(Of clsActivity).Save(activity2)

        XmlObject(Of clsScanner).Save(scanner)

    End Sub

    Private Sub ButtonSelectScanner_Click(sender As Object, e As EventArgs) Handles ButtonSelectScanner.Click
        Dim form As New FormScannerSelect
        ' The dialog receives a new empty list and returns the chosen scanner, or Nothing when
        ' none was chosen.
        Dim scanner As clsScanner = form.ShowDialog(New List(Of clsScanner))
        If Not IsNothing(scanner) Then
            MsgBox(scanner.ScannerName)
        Else
            MsgBox("No Scanner selected.")
        End If

    End Sub

    Private Sub ButtonCreateScanner_Click(sender As Object, e As EventArgs) Handles ButtonCreateScanner.Click


    End Sub

    Private Sub ButtonAddSomeText_Click(sender As Object, e As EventArgs) Handles ButtonAddSomeText.Click


    End Sub

    Private Sub ButtonShowActivities_Click(sender As Object, e As EventArgs) Handles ButtonShowActivities.Click

    End Sub

    Private Sub ButtonSelectTransaction_Click(sender As Object, e As EventArgs) Handles ButtonSelectTransaction.Click

        Dim form As New FormTransactionSelect
        ' Same pattern as the scanner selection, but a result shows the transaction's GUID and
        ' name joined by a colon.
        Dim transaction As clsTransaction = form.ShowDialog(New List(Of clsTransaction))
        If Not IsNothing(transaction) Then
            MsgBox(transaction.GUID.ToString & ":" & transaction.TransactionName)
        Else
            MsgBox("No Transaction selected.")
        End If

    End Sub


    Private Sub ButtonShowTransactions_Click(sender As Object, e As EventArgs) Handles ButtonShowTransactions.Click

    End Sub

    Private Sub ButtonAlterScanner_Click(sender As Object, e As EventArgs) Handles ButtonAlterScanner.Click
        Dim form As New FormScannerAlter
        ' Opens the alter dialog with Nothing and the flag True, and ignores any return value.
        form.ShowDialog(Nothing, True)
    End Sub

    Private Sub ButtonAlterTransaction_Click(sender As Object, e As EventArgs) Handles ButtonAlterTransaction.Click
        Dim form As New FormTransactionAlter
        form.ShowDialog(Nothing, True)
    End Sub

    Private Sub ButtonSelectActivity_Click(sender As Object, e As EventArgs) Handles ButtonSelectActivity.Click

        Dim f As New FormActivitySelect
        ' The return value is ignored, so this only exercises the dialog itself.
        f.ShowDialog(New List(Of clsActivity))

    End Sub

    Private Sub ButtonAlterActivity_Click(sender As Object, e As EventArgs) Handles ButtonAlterActivity.Click


        Dim form As New FormActivityAlter
        form.ShowDialog(Nothing, True)


    End Sub

    Private Sub ButtonRegExScanner_Click(sender As Object, e As EventArgs) Handles ButtonRegExScanner.Click

        Dim f As New FormRegEx
        f.ShowDialog()

    End Sub

    Private Sub ButtonShowSapConfigs_Click(sender As Object, e As EventArgs) Handles ButtonShowSapConfigs.Click

        Dim form As New FormSapConfigList
        form.ShowDialog()

    End Sub

    Private Sub ButtonAlterSapConfig_Click(sender As Object, e As EventArgs) Handles ButtonAlterSapConfig.Click

        Dim form As New FormSapConfigAlter

        Dim ret As Sap.SapConfig
        ' Starts from a new SapConfig with the flag False. A returned config shows its
        ' ApplicationServer, and Nothing shows a message instead.
        ret = form.ShowDialog(New Sap.SapConfig, False)
        If Not IsNothing(ret) Then
            MsgBox(ret.ApplicationServer)
        Else
            MsgBox("No SapConfig returned.")
        End If


    End Sub

    Private Sub ButtonAlterBatchInput_Click(sender As Object, e As EventArgs) Handles ButtonAlterBatchInput.Click

        Dim form As New FormBatchInputAlter
        form.ShowDialog()

    End Sub

    Private Sub ButtonShowBatchInputs_Click(sender As Object, e As EventArgs) Handles ButtonShowBatchInputs.Click

    End Sub

    Public Sub ButtonTestInput_Click(sender As Object, e As EventArgs) Handles ButtonTestInput.Click

        Dim form As New FormProcessInput
        form.ShowDialog()

    End Sub

    Private Sub ButtonStartSoapSever_Click(sender As Object, e As EventArgs) Handles ButtonStartSoapSever.Click

        ' Only starts the server. Stopping it is left to ButtonStopSoapServer_Click.
        RunSoapServer()

    End Sub

    Private Sub ButtonStopSoapServer_Click(sender As Object, e As EventArgs) Handles ButtonStopSoapServer.Click

        StopSoapServer()

    End Sub

    Private Sub ButtonGuiScriptingTest_Click(sender As Object, e As EventArgs) Handles ButtonGuiScriptingTest.Click

    End Sub

    Private Sub ButtonCreateTestGuiScript_Click(sender As Object, e As EventArgs) Handles ButtonCreateTestGuiScript.Click

    End Sub

    Private Sub ButtonShowGuiScripting_Click(sender As Object, e As EventArgs) Handles ButtonShowGuiScripting.Click


    End Sub

    Private Sub ButtonSelectGuiScripting_Click(sender As Object, e As EventArgs) Handles ButtonSelectGuiScripting.Click


        Dim form As New FormGuiScriptingSelect
        ' Follows the other select dialogs by passing a new empty list, but the return value is
        ' ignored.
        form.ShowDialog(New List(Of clsGuiScripting))

    End Sub

    Private Sub ButtonAlterGuiScripting_Click(sender As Object, e As EventArgs) Handles ButtonAlterGuiScripting.Click

        Dim form As New FormGuiScriptingAlter
        form.ShowDialog()

    End Sub
End Class
