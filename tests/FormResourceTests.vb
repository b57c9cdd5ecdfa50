Imports System.Threading

Public Class FormResourceTests
    ''' <summary>
    ''' Every form of the program finds the resources its designer reads (icon, images, texts).
    ''' </summary>
    <Fact>
    Public Sub EveryFormConstructs()
        Dim failures As New List(Of String)
        Dim thread As New Thread(Sub()
                                     For Each formType In GetType(FormTreeView).Assembly.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso Not t.IsAbstract AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing)
                                         Try
                                             Using form = DirectCast(Activator.CreateInstance(formType), Form)
                                             End Using
                                         Catch ex As Exception
                                             failures.Add(formType.Name & ": " & ex.GetBaseException().Message)
                                         End Try
                                     Next
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        thread.Join()
        Assert.Empty(failures)
    End Sub
End Class
