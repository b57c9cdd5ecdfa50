''' <summary>
''' Parses one delivery record from a semicolon-separated string into a new instance, taking
''' purchase order, position, material, quantity and receipt number in that order.
''' </summary>
Public Class clsDelivery
    Private _purchaseOrder As String = ""
    Private _positionNumber As String = ""
    Private _materialNumber As String = ""
    Private _quantity As String = ""
    Private _deliveryReceiptNumber As String = ""

    ''' <summary>
    ''' Builds and returns a separate instance and leaves the current one unchanged; any part the
    ''' input does not supply stays "".
    ''' </summary>
    Public Function InputToDeliveryParameter(pInputString As String, Optional pOffset As Integer = 0, Optional pLength As Integer = 0) As clsDelivery
        Dim mDelivery As New clsDelivery


        ' Null, empty or whitespace-only input returns an instance whose fields are all "".
        If Not String.IsNullOrEmpty(pInputString) Then
            If Not String.IsNullOrWhiteSpace(pInputString) Then
                If pInputString.Contains(";") Then
                    ' For example, "4500;10;M1" gives three parts: purchase order "4500", position
                    ' "10", material "M1". Parts past the fifth are ignored.
                    Dim mParameterList = pInputString.Split(";"c).ToList

                    If Not IsNothing(mParameterList(0)) Then mDelivery._purchaseOrder = mParameterList(0)
                    If mParameterList.Count > 1 AndAlso Not IsNothing(mParameterList(1)) Then mDelivery._positionNumber = mParameterList(1)
                    If mParameterList.Count > 2 AndAlso Not IsNothing(mParameterList(2)) Then mDelivery._materialNumber = mParameterList(2)
                    If mParameterList.Count > 3 AndAlso Not IsNothing(mParameterList(3)) Then mDelivery._quantity = mParameterList(3)
                    If mParameterList.Count > 4 AndAlso Not IsNothing(mParameterList(4)) Then mDelivery._deliveryReceiptNumber = mParameterList(4)
                Else
                    ' Without a semicolon, the whole input becomes the purchase order only when
                    ' its length equals pOffset; with the default 0 and non-blank input this never
                    ' matches.
                    If Not IsNothing(pOffset) AndAlso pInputString.Length = pOffset Then
                        mDelivery._purchaseOrder = pInputString
                    ElseIf Not IsNothing(pOffset) Then

                        If Not IsNothing(pLength) Then

                        End If
                    End If
                End If
            End If
        End If

        Return mDelivery
    End Function
End Class
