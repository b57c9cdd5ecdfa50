''' <summary>
''' Shows a reference table of numeric codes and the beep or LED action each one stands for. The
''' rows go into a two-column list view when the form loads. Each code passes through the Int32
''' overload, which turns it into text and hands it to the string overload that builds the row.
''' </summary>
Public Class FormZebraScannerActionHelp
    ''' <summary>
    ''' Each call adds one row, with the code in the first column and the description in the second,
    ''' so rows appear in call order.
    ''' </summary>
    Private Sub AddCode(code As String, description As String)
        ListView1.Items.Add(New ListViewItem(New String() {code,
                                                           description}))
    End Sub
    Private Sub AddCode(code As Int32, description As String)
        AddCode(CStr(code), description)
    End Sub
    ''' <summary>
    ''' Codes 0 through 26 are beep patterns and 42 through 48 are LED actions; 27 to 41 and 44 are
    ''' not listed.
    ''' </summary>
    Private Sub FormZebraScannerActionHelp_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        AddCode(0, "1 High Short Beep")
        AddCode(1, "2 High Short Beeps")
        AddCode(2, "3 High Short Beeps")
        AddCode(3, "4 High Short Beeps")
        AddCode(4, "5 High Short Beeps")
        AddCode(5, "1 Low Short Beep")
        AddCode(6, "2 Low Short Beeps")
        AddCode(7, "3 Low Short Beeps")
        AddCode(8, "4 Low Short Beeps")
        AddCode(9, "5 Low Short Beeps")
        AddCode(10, "1 High Long Beep")
        AddCode(11, "2 High Long Beeps")
        AddCode(12, "3 High Long Beeps")
        AddCode(13, "4 High Long Beeps")
        AddCode(14, "5 High Long Beeps")
        AddCode(15, "1 Low Long Beep")
        AddCode(16, "2 Low Long Beeps")
        AddCode(17, "3 Low Long Beeps")
        AddCode(18, "4 Low Long Beeps")
        AddCode(19, "5 Low Long Beeps")
        AddCode(20, "Fast Warble Beep")
        AddCode(21, "Slow Warble Beep")
        AddCode(22, "High-Low Beep")
        AddCode(23, "Low-High Beep")
        AddCode(24, "High-Low-High Beep")
        AddCode(25, "Low-High-Low Beep")
        AddCode(26, "High-High-Low-Low Beep")
        AddCode(42, "Green LED Off")
        AddCode(43, "Green LED On")
        AddCode(45, "Yellow LED On")
        AddCode(46, "Yellow LED Off")
        AddCode(47, "Red LED On")
        AddCode(48, "Red LED Off")
    End Sub
End Class
