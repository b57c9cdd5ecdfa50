''' <summary>
''' Edits one batch input: name, transaction code, SAP config, comment and the BDC rows, typed in or
''' loaded from a tab-separated recording. Changes reach the object only on Save.
''' </summary>
Public Class FormBatchInputAlter
    Private _batchInput As clsBatchInput = Nothing
    Private _sapConfig As Sap.SapConfig = Nothing
    Private _instructions As New List(Of clsBatchInputInstructions)
    ''' <summary>
    ''' Starts as True, so closing the window any way other than Save returns Nothing.
    ''' </summary>
    Private _canceled As Boolean = True

    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)

    ''' <summary>
    ''' Returns the edited batch input after Save, Nothing otherwise. A Nothing argument edits a new
    ''' one named "BatchInputN"; pNew with an object (guided configuration) keeps that object.
    ''' </summary>
    Public Overloads Function ShowDialog(pBatchInput As clsBatchInput, Optional pNew As Boolean = False) As clsBatchInput
        _batchInput = If(pBatchInput, New clsBatchInput)
        If String.IsNullOrEmpty(_batchInput.BatchInputName) Then _batchInput.BatchInputName = NextName("BatchInput", XmlObject(Of clsBatchInput).LoadAll().Select(Function(x) x.BatchInputName))
        _sapConfig = _batchInput.SapConfig
        RichTextBoxBatchInputName.Text = _batchInput.BatchInputName
        RichTextBoxTransactionCode.Text = _batchInput.TransactionCode
        RichTextBoxComment.Text = _batchInput.Comment
        ShowSapConfig()
        ' The rows are edited as copies, so Cancel leaves the object's rows as they were.
        For Each lRow In _batchInput.Instructions
            _instructions.Add(New clsBatchInputInstructions(lRow.Program, lRow.Dynpro, lRow.Dynbegin, lRow.Fnam, lRow.Fval, lRow.Offset, lRow.Length))
        Next

        MyBase.ShowDialog()

        If _canceled Then
            Return Nothing
        End If
        _batchInput.BatchInputName = RichTextBoxBatchInputName.Text
        _batchInput.TransactionCode = RichTextBoxTransactionCode.Text
        _batchInput.Comment = RichTextBoxComment.Text
        _batchInput.SapConfig = _sapConfig
        _batchInput.Instructions = _instructions
        Return _batchInput
    End Function

    Private Sub FormBatchInputAlter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowInstructions()
    End Sub

    ''' <summary>
    ''' The grid holds its rows itself (Mono's DataGridView fails on rows typed into a bound list);
    ''' Save reads them back into _instructions.
    ''' </summary>
    Private Sub ShowInstructions()
        DataGridViewInstructions.Rows.Clear()
        If DataGridViewInstructions.Columns.Count = 0 Then
            For Each lName In {"Program", "Dynpro", "Dynbegin", "Fnam", "Fval", "Offset", "Length"}
                DataGridViewInstructions.Columns.Add(lName, lName)
            Next
        End If
        For Each lRow In _instructions
            DataGridViewInstructions.Rows.Add(lRow.Program, lRow.Dynpro, lRow.Dynbegin, lRow.Fnam, lRow.Fval, lRow.Offset, lRow.Length)
        Next
        DataGridViewInstructions.AutoResizeColumns()
    End Sub

    Private Sub ShowSapConfig()
        RichTextBoxSapConfig.Text = If(IsNothing(_sapConfig), "", _sapConfig.ConfigName)
    End Sub

    Private Sub ButtonSelectSapConfig_Click(sender As Object, e As EventArgs) Handles ButtonSelectSapConfig.Click
        Dim form As New FormSapConfigSelect
        Dim lSapConfig As Sap.SapConfig = form.ShowDialog(New List(Of Sap.SapConfig))
        If Not IsNothing(lSapConfig) Then
            _sapConfig = lSapConfig
            ShowSapConfig()
        End If
    End Sub

    ''' <summary>
    ''' Edits the chosen SAP config, or a new one, and stores it so the batch input can refer to it.
    ''' </summary>
    Private Sub ButtonAlterSapConfig_Click(sender As Object, e As EventArgs) Handles ButtonAlterSapConfig.Click
        Dim form As New FormSapConfigAlter
        Dim lSapConfig As Sap.SapConfig = form.ShowDialog(If(_sapConfig, New Sap.SapConfig), False)
        If Not IsNothing(lSapConfig) Then
            XmlObject(Of Sap.SapConfig).Save(lSapConfig)
            _sapConfig = lSapConfig
            ShowSapConfig()
        End If
    End Sub

    ''' <summary>
    ''' Reads a tab-separated recording (program, dynpro, dynbegin, field name, field value); a "T" row
    ''' names the transaction code.
    ''' </summary>
    Private Sub ButtonLoadRecording_Click(sender As Object, e As EventArgs) Handles ButtonLoadRecording.Click
        Dim dialog As New OpenFileDialog
        dialog.Filter = "Recording|*.txt|All Files|*.*"
        If dialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim lRecording As New clsBatchInput
        Dim lLoaded As Boolean
        Try
            lLoaded = lRecording.LoadInstructionsFromTXT(dialog.FileName)
        Catch ex As Exception
            MsgBox("The recording could not be read: " & ex.Message)
            Exit Sub
        End Try
        If lLoaded Then
            _instructions.Clear()
            _instructions.AddRange(lRecording.Instructions)
            ShowInstructions()
            If Not String.IsNullOrEmpty(lRecording.TransactionCode) Then RichTextBoxTransactionCode.Text = lRecording.TransactionCode
        Else
            MsgBox("File not found.")
        End If
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        DataGridViewInstructions.EndEdit()
        _instructions.Clear()
        For Each lRow As DataGridViewRow In DataGridViewInstructions.Rows
            Dim lCells = lRow.Cells
            ' The grid's new-row line and rows left empty are no instructions.
            If lRow.IsNewRow OrElse String.IsNullOrEmpty(lCells(0).Value & lCells(1).Value & lCells(2).Value & lCells(3).Value & lCells(4).Value) Then Continue For
            _instructions.Add(New clsBatchInputInstructions(lCells(0).Value, lCells(1).Value, lCells(2).Value, lCells(3).Value, lCells(4).Value, Val(lCells(5).Value), Val(lCells(6).Value)))
        Next
        RaiseEvent ItemChanged(Me, EventArgs.Empty)
        _canceled = False
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub
End Class
