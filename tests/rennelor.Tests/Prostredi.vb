Imports System.Reflection
Imports Microsoft.Win32
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lays out a fresh program folder for a test, as the installer does, and starts the program as it starts
''' itself, so each test runs through the program's own code from the menu on.
''' </summary>
Public Module Prostredi
    ''' <summary>The installed program folder: the build output, where the tests run from.</summary>
    Public ReadOnly Program As String = Path.GetDirectoryName(GetType(Prostredi).Assembly.Location)

    ''' <summary>
    ''' A new program folder in a temp dir, its name with a space as in the usual program files folder: slovnik.mdb made from src/slovnik.sql, the shipped data folders and
    ''' licence.dll of the build, and HKLM TargetDir pointed at it. Returns appPath (no trailing "/").
    ''' </summary>
    Public Function Priprav() As String
        Dim appPath = Path.Combine(Path.GetTempPath(), "rennelor test-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(appPath)
        Kopiruj(Path.Combine(Program, "lekce", "000"), Path.Combine(appPath, "lekce", "000"))
        Kopiruj(Path.Combine(Program, "mez"), Path.Combine(appPath, "mez"))
        For Each soubor In {"licence.dll", "Tutorial.htm"}
            If File.Exists(Path.Combine(Program, soubor)) Then File.Copy(Path.Combine(Program, soubor), Path.Combine(appPath, soubor))
        Next
        SQL(Path.Combine(appPath, "slovnik.mdb"), File.ReadAllText(Path.Combine(Program, "..", "src", "slovnik.sql")))
        Registry.LocalMachine.CreateSubKey("SOFTWARE\RENNELOR\euroword_francouzstina").SetValue("TargetDir", appPath & "/")
        Return appPath
    End Function

    Private Sub Kopiruj(ByVal zdroj As String, ByVal cil As String)
        Directory.CreateDirectory(cil)
        If Not Directory.Exists(zdroj) Then Return
        For Each soubor In Directory.GetFiles(zdroj)
            File.Copy(soubor, Path.Combine(cil, Path.GetFileName(soubor)))
        Next
        For Each slozka In Directory.GetDirectories(zdroj)
            Kopiruj(slozka, Path.Combine(cil, Path.GetFileName(slozka)))
        Next
    End Sub

    ''' <summary>Runs SQL on an SQLite file (made when missing), values bound to the ? marks in order.</summary>
    Public Sub SQL(ByVal databaze As String, ByVal prikaz As String, ParamArray hodnoty As Object())
        Using spojeni As New SqliteConnection("Data Source=" & databaze), cmd = spojeni.CreateCommand()
            spojeni.Open()
            cmd.CommandText = prikaz
            For Each hodnota In hodnoty
                cmd.Parameters.Add(New SqliteParameter With {.Value = hodnota})
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Reads the rows of a query as tab-joined strings.</summary>
    Public Function Radky(ByVal databaze As String, ByVal dotaz As String) As List(Of String)
        Dim vysledek As New List(Of String)
        Using spojeni As New SqliteConnection("Data Source=" & databaze), cmd = spojeni.CreateCommand()
            spojeni.Open()
            cmd.CommandText = dotaz
            Using ctenar = cmd.ExecuteReader()
                While ctenar.Read()
                    vysledek.Add(String.Join(vbTab, Enumerable.Range(0, ctenar.FieldCount).Select(Function(i) Convert.ToString(ctenar.GetValue(i)))))
                End While
            End Using
        End Using
        Return vysledek
    End Function

    ''' <summary>Starts the program as it starts itself: the main form, shown (its messages answered).</summary>
    Public Function SpustMenu() As FormMenu
        Dialogy.Odpovidej()
        Dim menu As New FormMenu
        menu.Show()
        Application.DoEvents()
        Return menu
    End Function

    ''' <summary>Raises Click on the control named so (a field of the form; Nothing: the form itself).</summary>
    Public Sub Klik(ByVal formular As Form, ByVal nazev As String)
        ' A disabled control takes no click, as for a person.
        Assert.True(formular.Controls.Find(nazev, True).All(Function(c) c.Enabled), nazev & " is disabled")
        Udalost(formular, nazev, "Click")
    End Sub

    ''' <summary>Raises an event (Click, MouseDown, MouseEnter, MouseLeave, HelpRequested, Closed ...) on a control.</summary>
    Public Sub Udalost(ByVal formular As Form, ByVal nazev As String, ByVal udalost As String)
        Dim ovladac As Control = formular
        If nazev IsNot Nothing Then
            Dim vlastnost = formular.GetType().GetProperty(nazev, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
            ovladac = CType(vlastnost.GetValue(formular), Control)
        End If
        Dim metoda = ovladac.GetType().GetMethod("On" & udalost, BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim typ = metoda.GetParameters()(0).ParameterType
        Dim argument As Object = EventArgs.Empty
        If typ Is GetType(MouseEventArgs) Then argument = New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
        If typ Is GetType(HelpEventArgs) Then argument = New HelpEventArgs(Drawing.Point.Empty)
        If typ Is GetType(ComponentModel.CancelEventArgs) Then argument = New ComponentModel.CancelEventArgs()
        If typ Is GetType(FormClosingEventArgs) Then argument = New FormClosingEventArgs(CloseReason.UserClosing, False)
        If typ Is GetType(FormClosedEventArgs) Then argument = New FormClosedEventArgs(CloseReason.UserClosing)
        If typ Is GetType(ScrollEventArgs) Then argument = New ScrollEventArgs(ScrollEventType.EndScroll, 0)
        metoda.Invoke(ovladac, {argument})
        Application.DoEvents()
    End Sub
End Module
