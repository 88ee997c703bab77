Partial Public Module Prostredi
    ''' <summary>Starts the program as it starts itself: the main form, shown (its messages answered).</summary>
    Public Function SpustMenu() As FormMenu
        Dialogy.Odpovidej()
        Dim menu As New FormMenu
        menu.Show()
        Application.DoEvents()
        Return menu
    End Function
End Module
