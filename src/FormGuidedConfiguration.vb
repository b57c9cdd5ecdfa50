''' <summary>
''' A guided wizard that builds a complete scanner setup step by step. The user picks a method, then
''' completes each step in order: an SAP logon config (Batch Input only), the input definition, the
''' valid and faulty regex lists, and the receiving channel. Each completed step sets one of check1
''' to check3 and enables the next control. The receiving combo enables Finish only when the
''' method's required flags are set. Finish then saves a chain of XML objects, linked as config and
''' input, transaction, activity and scanner, closes the form and raises ItemChanged.
''' </summary>
Public Class FormGuidedConfiguration
    ''' <summary>
    ''' Filled by the SAP config dialog and reused by the batch-input step and by Finish; the GUI
    ''' Scripting path never reads it.
    ''' </summary>
    Dim config As New Sap.SapConfig
    Dim batchInput As New clsBatchInput
    Dim guiScripting As New clsGuiScripting
    ''' <summary>
    ''' Edited in place by FormRegEx, then handed unchanged to the saved transaction as its valid
    ''' and faulty regex lists.
    ''' </summary>
    Dim valids As New List(Of Text.RegularExpressions.Regex)
    Dim faulties As New List(Of Text.RegularExpressions.Regex)
    ''' <summary>
    ''' check1 marks a valid SAP config, check2 a defined input step and check3 at least one valid
    ''' regex; they gate Finish in the receiving combo handler.
    ''' </summary>
    Dim check1 As Boolean
    Dim check2 As Boolean
    Dim check3 As Boolean
    ''' <summary>
    ''' Raised at the end of every Finish click, after either save branch.
    ''' </summary>
    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Assigned only when the receiving option is rs232; for other options Finish copies whatever
    ''' it still holds onto the scanner.
    ''' </summary>
    Dim rs232Settings As clsScanner.RS232Settings


    Private Sub ButtonDefineSAPConfig_Click(sender As Object, e As EventArgs) Handles ButtonDefineSAPConfig.Click
        Dim frm As New FormSapConfigAlter
        Dim configList = XmlObject(Of Sap.SapConfig).LoadAll()
        Dim lName = "Login Config"
        ' y is a String, and y += 1 adds numerically under VB's loose conversion, so "1" becomes
        ' "2".
        Dim y As String = 1
        ' Finds the first unused "Login Config" + number. The list is unordered, so any hit
        ' restarts the scan. With Login Config1 and Login Config2 saved, y goes 1, 2, 3 and the
        ' result is "Login Config3".
        For index = 0 To configList.Count - 1
            If lName & y.ToString = configList.Item(index).ConfigName Then
                y += 1
                ' After Next increments it, -1 becomes 0, so the whole list is rechecked with the
                ' new number.
                index = -1
            End If
        Next
        config.ConfigName = lName & y.ToString
        Dim tmp As Sap.SapConfig = frm.ShowDialog(config, True)
        ' A Nothing result means the dialog was left without a config; the step stays incomplete.
        If Not IsNothing(tmp) Then
            config = tmp
        Else
            MsgBox("Please use the form to gather SAP-Logon information.")
            Exit Sub
        End If
        ' Only a config that passes IsValid unlocks the input step, so Batch Input cannot reach
        ' Finish without it.
        If Sap.SapConfig.IsValid(config) Then
            PictureBoxDefineSAPConfig.Image = My.Resources.boxcheck
            PictureBoxDefineSAPConfig.BackColor = Color.LightGreen
            ButtonDefineInput.Enabled = True
            check1 = True
        Else
            MsgBox("The entered data is incomplete.")
        End If
    End Sub

    Private Sub ButtonDefineInput_Click(sender As Object, e As EventArgs) Handles ButtonDefineInput.Click
        ' The button text is set by the method combo handler, so it selects which input dialog
        ' opens.
        If ButtonDefineInput.Text = "Define Batch-Input" Then
            Dim FormBIlist = XmlObject(Of clsBatchInput).LoadAll()
            Dim FormBIlName = "BatchInput"
            Dim FormBIy As String = 1
            For index = 0 To FormBIlist.Count - 1
                If FormBIlName & FormBIy.ToString = FormBIlist.Item(index).BatchInputName Then
                    FormBIy += 1
                    index = -1
                End If
            Next
            batchInput.BatchInputName = FormBIlName & FormBIy.ToString
            ' The batch input carries the config from step 1, which is why this button stays
            ' disabled until that step succeeds.
            batchInput.SapConfig = config
            Dim formBatchInput As New FormBatchInputAlter
            Dim tmp = formBatchInput.ShowDialog(batchInput, True)
            If Not IsNothing(tmp) Then
                batchInput = tmp
                PictureBoxDefineBatchInput.Image = My.Resources.boxcheck
                PictureBoxDefineBatchInput.BackColor = Color.LightGreen
                ButtonDefineRegEx.Enabled = True
                check2 = True
            Else
                MsgBox("Please use the form to interpret the BDC-Recording.")
                Exit Sub
            End If
        ElseIf ButtonDefineInput.Text = "Define GUI Scripting" Then
            Dim FormGSlist = XmlObject(Of clsGuiScripting).LoadAll()
            Dim FormGSlName = "GuiScripting"
            Dim FormGSy As String = 1
            For index = 0 To FormGSlist.Count - 1
                If FormGSlName & FormGSy.ToString = FormGSlist.Item(index).GuiScriptingName Then
                    FormGSy += 1
                    index = -1
                End If
            Next
            guiScripting.GuiScriptingName = FormGSlName & FormGSy.ToString
            Dim formGuiScripting As New FormGuiScriptingAlter
            Dim tmp = formGuiScripting.ShowDialog(guiScripting, True)
            If Not IsNothing(tmp) Then
                guiScripting = tmp
                ' Both methods share the same status picture for the input step.
                PictureBoxDefineBatchInput.Image = My.Resources.boxcheck
                PictureBoxDefineBatchInput.BackColor = Color.LightGreen
                ButtonDefineRegEx.Enabled = True
                check2 = True
            End If
        End If
    End Sub

    Private Sub ButtonDefineRegEx_Click(sender As Object, e As EventArgs) Handles ButtonDefineRegEx.Click
        Dim form As New FormRegEx
        ' The lists are passed by reference and only their Count is checked afterwards, so the
        ' dialog's return value is not used.
        form.ShowDialog(valids, faulties, True)
        If valids.Count > 0 Then
            PictureBoxDefineRegEx.Image = My.Resources.boxcheck
            PictureBoxDefineRegEx.BackColor = Color.LightGreen
            ComboBoxReceivingVia.Enabled = True
            check3 = True
        Else
            MsgBox("At least one Valid-RegEx is required. Please try again.")
        End If
    End Sub

    Private Sub FormGuidedConfiguration_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        MsgBox("Help")
    End Sub

    Private Sub FormGuidedConfiguration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBoxMethod.Items.Add("Batch Input")
        ComboBoxMethod.Items.Add("GUI Scripting")
        ' The receiving options are the enum's names; the rs232 branch later matches one of them
        ' case-insensitively.
        For Each lType As clsScanner.ScannerTypes In [Enum].GetValues(GetType(clsScanner.ScannerTypes))
            ComboBoxReceivingVia.Items.Add(lType.ToString)
        Next
        check1 = False
        check2 = False
        check3 = False
    End Sub

    Private Sub ButtonFinish_Click(sender As Object, e As EventArgs) Handles ButtonFinish.Click
        ' Batch Input saves the SAP config and batch input first, then builds a transaction
        ' referencing them, an activity holding that transaction and a scanner holding that
        ' activity, each under a fresh name.
        If ComboBoxMethod.Text = "Batch Input" Then
            XmlObject(Of Sap.SapConfig).Save(config)
            XmlObject(Of clsBatchInput).Save(batchInput)
            Dim tmpList As List(Of clsTransaction) = XmlObject(Of clsTransaction).LoadAll
            Dim clsTlName = "Transaction"
            Dim clsTy As String = 1
            ' The same restart-on-hit search as the config name, giving "Transaction" plus the
            ' first free number.
            For index = 0 To tmpList.Count - 1
                If clsTlName & clsTy.ToString = tmpList.Item(index).TransactionName Then
                    clsTy += 1
                    index = -1
                End If
            Next
            Dim clsT As New clsTransaction
            clsT.BatchInput = batchInput
            clsT.RegExValids = valids
            clsT.RegExFaulty = faulties
            clsT.SapConfig = config
            clsT.TransactionName = clsTlName & clsTy.ToString
            clsT.TransactionType = clsTransaction.TransactionTypes.BatchInput
            XmlObject(Of clsTransaction).Save(clsT)
            Dim activityList As List(Of clsActivity) = XmlObject(Of clsActivity).LoadAll
            Dim clsAlName = "Activity"
            Dim clsAy As String = 1
            For index = 0 To activityList.Count - 1
                If clsAlName & clsAy.ToString = activityList.Item(index).ActivityName Then
                    clsAy += 1
                    index = -1
                End If
            Next
            Dim clsA As New clsActivity
            clsA.ActivityName = clsAlName & clsAy.ToString
            clsA.Transactions.Add(clsT)
            XmlObject(Of clsActivity).Save(clsA)
            Dim scannerList As List(Of clsScanner) = XmlObject(Of clsScanner).LoadAll
            Dim csnlName = "Scanner"
            Dim csny As String = 1
            For index = 0 To scannerList.Count - 1
                If csnlName & csny.ToString = scannerList.Item(index).ScannerName Then
                    csny += 1
                    index = -1
                End If
            Next
            Dim scanner As New clsScanner
            scanner.Activities.Add(clsA)
            scanner.Active = True
            scanner.ScannerName = csnlName & csny.ToString
            scanner.ScannerTypeString = ComboBoxReceivingVia.Text
            ' Copied from the receiving handler; set by its RS232 dialog only when that option was
            ' chosen.
            scanner.RS232Setting = rs232Settings
            XmlObject(Of clsScanner).Save(scanner)
            Me.Close()
        ElseIf ComboBoxMethod.Text = "GUI Scripting" Then
            ' GUI Scripting saves no SAP config, and its transaction has none assigned.
            XmlObject(Of clsGuiScripting).Save(guiScripting)
            Dim clsT As New clsTransaction
            clsT.GuiScripting = guiScripting
            clsT.RegExValids = valids
            clsT.RegExFaulty = faulties
            ' Existing names are projected and passed to NextName together with the prefix.
            clsT.TransactionName = NextName("Transaction", XmlObject(Of clsTransaction).LoadAll.Select(Function(x) x.TransactionName))
            clsT.TransactionType = clsTransaction.TransactionTypes.GuiScripting
            XmlObject(Of clsTransaction).Save(clsT)
            Dim clsA As New clsActivity
            clsA.ActivityName = NextName("Activity", XmlObject(Of clsActivity).LoadAll.Select(Function(x) x.ActivityName))
            clsA.Transactions.Add(clsT)
            XmlObject(Of clsActivity).Save(clsA)
            Dim scanner As New clsScanner
            scanner.Activities.Add(clsA)
            scanner.Active = True
            scanner.ScannerName = NextName("Scanner", XmlObject(Of clsScanner).LoadAll.Select(Function(x) x.ScannerName))
            scanner.ScannerTypeString = ComboBoxReceivingVia.Text
            scanner.RS232Setting = rs232Settings
            XmlObject(Of clsScanner).Save(scanner)
            Me.Close()
        End If
        RaiseEvent ItemChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxReceivingVia.SelectedIndexChanged
        ComboBoxReceivingVia.BackColor = Color.LightGreen
        ButtonFinish.Focus()
        ' Finish is enabled only when the method's required steps are done: Batch Input needs all
        ' three flags, while GUI Scripting skips check1 because it has no SAP config step.
        If (check1 And check2 And check3 And ComboBoxMethod.Text = "Batch Input") Or (check2 And check3 And ComboBoxMethod.Text = "GUI Scripting") Then
            If ComboBoxReceivingVia.Text.ToLower = "rs232" Then
                Dim RS232SettingsForm As New FormRS232Settings
                ' A fresh settings object is given to the dialog, and its result replaces the
                ' field.
                rs232Settings = New clsScanner.RS232Settings
                rs232Settings = RS232SettingsForm.ShowDialog(rs232Settings)
                ' A Nothing result from the RS232 dialog keeps Finish disabled until the option is
                ' picked again.
                If Not IsNothing(rs232Settings) Then
                    ButtonFinish.Enabled = True
                Else
                    ButtonFinish.Enabled = False
                    Exit Sub
                End If
            Else
                ButtonFinish.Enabled = True
            End If
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1BI.LinkClicked
        ' Opens the help page for Batch Input in the system's default handler for the link.
        Process.Start("http://docs.example/index.php?option=com_content&view=article&id=35")
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2GuiScript.LinkClicked
        Process.Start("http://docs.example/index.php?option=com_content&view=article&id=33")
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        ' Closes without saving; all persistence happens in Finish.
        Me.Close()
    End Sub

    Private Sub ComboBoxMethod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxMethod.SelectedIndexChanged
        ComboBoxMethod.BackColor = Color.LightGreen
        ' The input step belongs to the method, so a new method has to define it again, and the
        ' receiving option is picked again after it.
        check2 = False
        ButtonFinish.Enabled = False
        ' Clearing the selection can fire the receiving handler. With check2 already false, it
        ' cannot re-enable Finish, though it paints the combo green.
        ComboBoxReceivingVia.SelectedIndex = -1
        PictureBoxDefineBatchInput.Image = My.Resources.box
        PictureBoxDefineBatchInput.BackColor = Color.Empty
        ' check1 and the SAP config picture are not reset here, so a config defined earlier still
        ' counts after switching back.
        If ComboBoxMethod.Text = "Batch Input" Then
            ButtonDefineSAPConfig.Enabled = True
            ButtonDefineInput.Text = "Define Batch-Input"
            ButtonDefineSAPConfig.Visible = True
            LabelDefineSAPConfig.Visible = True
            PictureBoxDefineSAPConfig.Visible = True
            ' In Batch Input the input step waits for a valid SAP config, which re-enables this
            ' button.
            ButtonDefineInput.Enabled = False
            ' Step labels are renumbered because the SAP config step exists only for Batch Input.
            LabelDefineSAPConfig.Text = "2.)"
            LabelDefineBatchInput.Text = "3.)"
            LabelDefineRegEx.Text = "4.)"
            Label3.Text = "5.)"
            LinkLabel1BI.Visible = True
            LinkLabel2GuiScript.Visible = False
        ElseIf ComboBoxMethod.Text = "GUI Scripting" Then
            ButtonDefineSAPConfig.Enabled = False
            ButtonDefineInput.Text = "Define GUI Scripting"
            ' GUI Scripting has no SAP config step, so its input step is available at once.
            ButtonDefineInput.Enabled = True
            ButtonDefineSAPConfig.Visible = False
            LabelDefineSAPConfig.Visible = False
            PictureBoxDefineSAPConfig.Visible = False
            ' The hidden SAP config step shifts the remaining step numbers down by one.
            LabelDefineBatchInput.Text = "2.)"
            LabelDefineRegEx.Text = "3.)"
            Label3.Text = "4.)"
            LinkLabel1BI.Visible = False
            LinkLabel2GuiScript.Visible = True
        End If
    End Sub

    Private Sub LinkLabel3Methods_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3Methods.LinkClicked
        ' Opens the same help page as the Batch Input link.
        Process.Start("http://docs.example/index.php?option=com_content&view=article&id=35")
    End Sub

    Private Sub LinkLabel4HowScan_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4HowScan.LinkClicked
        Process.Start("http://docs.example/index.php?option=com_content&view=article&id=34")
    End Sub
End Class
