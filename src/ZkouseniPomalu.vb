Module ZkouseniPomalu
    Public spustil As Boolean = False
    Public registrovano As Boolean = False
    Public zkousetPostupne As Boolean
    Public zkousetOzvucene As Boolean
    Public zkousetVPoradiJazyku As Integer
    Public nacistPosledniPozici As Boolean
    Public zkousetNeznal As Boolean
    Public zobrazitKomAng As Boolean
    Public zkousetDokola As Boolean
    Public rucniPosun As Boolean
    Public zobrazovatNapovedu As Boolean
    Public indexHledaneho As Integer
    Public indexLekce As Integer
    Public indexUkazal As Boolean
    Public indexCombo As Integer

    'při zadání "*" v neomezeném cyklu: naplnit čas vyjádřený v sekundách mezi dvěma slovíčky
    Public meziSlovicky As Double
    ''A mezi cizím slovíčkem a jeho překladem
    Public meziDvojici As Double
    Public appPath As String
    Public dbPath As String
    Public lekcePath As String
    Public grafikaPath As String
    Public conStr As String
    Public diskName As String
    Public vybralLekce As New Collection

    ''' <summary>
    ''' With no words to drill: every control of the drill is disabled but the way back to the lesson
    ''' choice and the end.
    ''' </summary>
    Public Sub JenNavratAKonec(ByVal formular As Form, ByVal menu As Control, ByVal konec As Control)
        For Each ovladac As Control In formular.Controls
            ovladac.Enabled = ovladac Is menu OrElse ovladac Is konec
        Next
    End Sub

    ''' <summary>
    ''' Appends 1 to pocetZaznamu to kolekce in random order, each once; existing items stay, and a
    ''' zero or negative count adds nothing. For 3 records it might add 2, 3, 1.
    ''' </summary>
    Public Sub ZamichaniZaznamu(ByVal pocetZaznamu As Integer, ByRef kolekce As Collection)

        Dim vyber As Integer
        Dim i As Integer
        Dim j As Integer
        Dim doCollection As Integer
        Dim Gen As New Random
        Dim kolekcePom As New Collection

        doCollection = pocetZaznamu

        For i = 1 To pocetZaznamu
            kolekcePom.Add(i)
        Next

        'cyklus pro každý prvek hlavní kolekce
        For j = 1 To pocetZaznamu
            ' Collection is 1-based and Next excludes its upper bound, so this picks from 1 to
            ' doCollection.
            vyber = Gen.Next(1, doCollection + 1)
            kolekce.Add(kolekcePom.Item(vyber))

            ' Removal shifts later items down, so the count shrinks and no number repeats.
            kolekcePom.Remove(vyber)
            doCollection = doCollection - 1
        Next
    End Sub

    Public Me_Width As Integer
    Public Me_Height As Integer

End Module

    Public Enum DruhVypalovani
        AngCes
        CesAng
        AngCesAng
        Test
    End Enum

    Public Enum TypWav
        CeskoAnglicky
        AnglickoCesko
        CeskoAnglickyCesko
        Test
    End Enum
