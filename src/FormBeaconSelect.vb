Public Class FormBeaconSelect


    ' --------------------------------------------------------------
    ' Allow the user to select a single beacon from a list.
    ' pDisabledBeacons is a list of all beacons that cannot be selected.
    ' --------------------------------------------------------------
    Public Function ShowDialog(ByVal pDisabledBeacons As List(Of clsBeacon)) As clsBeacon
        ' all beacons
        Dim beacons As List(Of clsBeacon) = XmlObject(Of clsBeacon).LoadAll

        ' remove all disabled beacons from List
        For Each beacon In pDisabledBeacons
            ' Beacons are matched by GUID, not by reference, so disabled beacons loaded separately
            ' still remove their copies. pDisabledBeacons must not be Nothing, or For Each throws;
            ' an empty list hides nothing.
            beacons.RemoveAll(Function(x) x.GUID = beacon.GUID)
        Next

        ' show only available beacons in datagridview
        DataGridView1.DataSource = beacons

        ' show dialog, system will hang until modal form closes
        MyBase.ShowDialog()

        ' process return from dialog
        If _canceled Then
            Return Nothing
        Else
            Return _returnBeacon
        End If
    End Function

    ''' <summary>
    ''' Starts True so that closing the window from its title bar, without either button, returns
    ''' Nothing.
    ''' </summary>
    Private _canceled As Boolean = True
    Private _returnBeacon As clsBeacon = Nothing

    ' --------------------------------------------------------------
    ' formload event handler
    ' --------------------------------------------------------------
    Private Sub FormBeaconSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' turn on column auto size
        DataGridView1.AutoResizeColumns()
    End Sub

    ' --------------------------------------------------------------
    ' get the selected beacon from the grid
    ' --------------------------------------------------------------
    Private Function GetSelectedItem() As clsBeacon
        ' SelectedRows only fills when a whole row is selected; clicking a single cell leaves it
        ' empty, so the row of the first selected cell is used instead.
        If Not IsNothing(DataGridView1.SelectedRows) AndAlso DataGridView1.SelectedRows.Count > 0 Then
            Return DirectCast(DataGridView1.SelectedRows(0).DataBoundItem, clsBeacon)
        ElseIf Not IsNothing(DataGridView1.SelectedCells) AndAlso DataGridView1.SelectedCells.Count > 0 Then
            Return DirectCast(DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).DataBoundItem, clsBeacon)
        Else
            Return Nothing
        End If
    End Function

    ' --------------------------------------------------------------
    ' button select handler
    ' --------------------------------------------------------------
    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        Dim beacon As clsBeacon = GetSelectedItem()

        If Not IsNothing(beacon) Then
            ' return selected
            _returnBeacon = beacon
            _canceled = False
            Close()
        Else
            ' The dialog stays open so the user can pick a row or close.
            MsgBox("No Beacon selected.")
        End If
    End Sub

    ' --------------------------------------------------------------
    ' datagridview double click handler
    ' --------------------------------------------------------------
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' A RowIndex of -1 is the column header; reading Rows(-1) would throw.
        If e.RowIndex <> -1 Then
            ' return selected
            _returnBeacon = DirectCast(DataGridView1.Rows(e.RowIndex).DataBoundItem, clsBeacon)
            _canceled = False
            Close()
        End If
    End Sub

    ' --------------------------------------------------------------
    ' close form handler
    ' --------------------------------------------------------------
    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        _canceled = True
        Close()
    End Sub
End Class
