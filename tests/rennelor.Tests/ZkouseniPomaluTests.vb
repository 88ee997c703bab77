''' <summary>
''' Checks that ZamichaniZaznamu, given 5 and a one-item Collection, keeps the existing item first
''' and adds 1 through 5 once each, in any order.
''' </summary>
Public Class ZkouseniPomaluTests
    <Fact>
    Public Sub ZamichaniZaznamuPridaKazdeCisloJednouAPonechaPolozky()
        Dim kolekce As New Collection
        kolekce.Add("puvodni")
        ZamichaniZaznamu(5, kolekce)
        Assert.Equal("puvodni", kolekce(1))
        ' Collection is 1-based, so Range(2, 5) reads indices 2 to 6, the added items. Sorting
        ' lets the check ignore their order.
        Dim pridane = Enumerable.Range(2, 5).Select(Function(i) CInt(kolekce(i))).OrderBy(Function(x) x)
        Assert.Equal({1, 2, 3, 4, 5}, pridane)
        ' A count of 6 rules out any extra added items.
        Assert.Equal(6, kolekce.Count)
    End Sub
End Class
