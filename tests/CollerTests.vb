' The jobs of the Coller window, driven through its own controls; the dialogs they open are answered
' by clicking their buttons from a timer, since they are modal.
Public Class CollerTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own fresh folder under the temp path, so tests never see one another's
    ''' files.
    ''' </summary>
    Private ReadOnly dossier As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly fenetre As New Colle_Txt.Coller()
    Private ReadOnly fin As String = Environment.NewLine

    Public Sub New()
        ' A folder named with a .txt ending and a .log file are the entries the listing must leave
        ' out; B.TXT checks that the upper-case extension is still taken.
        Directory.CreateDirectory(Path.Combine(dossier, "sub.txt"))
        File.WriteAllText(Path.Combine(dossier, "a.txt"), "alpha")
        File.WriteAllText(Path.Combine(dossier, "B.TXT"), "beta")
        File.WriteAllText(Path.Combine(dossier, "c.log"), "log")
        ' The folder dialog opens on the current directory, so answering "OK" picks this folder.
        Directory.SetCurrentDirectory(dossier)
        fenetre.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        fenetre.Dispose()
        ' The current directory is moved out of the folder before the folder and everything in it
        ' are deleted.
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(dossier, True)
    End Sub

    ' Clicks the named button of the window; each dialog it opens is answered, in turn, by the
    ' button of the dialog whose text is next in the answers, and all of them must be used.
    Private Sub Cliquer(ByVal nom As String, ByVal ParamArray reponses() As String)
        Dim restantes As New Queue(Of String)(reponses)
        ' The dialogs are modal, so PerformClick below returns only once they close; this timer
        ' keeps ticking inside their message loop and answers whatever forms other than the window
        ' are open.
        Dim minuterie As New Timer With {.Interval = 100}
        AddHandler minuterie.Tick,
            Sub()
                For Each boite In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot fenetre).ToList()
                    ' One answer is taken per open dialog, so a dialog nobody planned for throws
                    ' here on the empty queue.
                    Dim reponse = restantes.Dequeue()
                    boite.Controls.OfType(Of Button)().First(Function(b) b.Text = reponse).PerformClick()
                Next
            End Sub
        minuterie.Start()
        CType(fenetre.Controls(nom), Button).PerformClick()
        minuterie.Dispose()
        ' Leftover answers mean fewer dialogs opened than the test expected.
        Assert.Empty(restantes)
    End Sub

    Private ReadOnly Property Liste As ListView
        Get
            Return CType(fenetre.Controls("ListView1"), ListView)
        End Get
    End Property

    Private Function Element(ByVal nom As String) As ListViewItem
        Return Liste.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = nom)
    End Function

    Private Function Lire(ByVal nom As String) As String
        Return File.ReadAllText(Path.Combine(dossier, nom))
    End Function

    ' What the chaining writes of one file: its name as a header, then its text and the separator.
    Private Function Entete(ByVal nom As String) As String
        ' For example, Entete("a.txt") is newline, "a.txt", then two newlines.
        Return fin & nom & fin & fin
    End Function

    Private Function Morceau(ByVal texte As String) As String
        ' The separator is whatever TextBox2 holds when the check runs.
        Return texte & fin & fenetre.Controls("TextBox2").Text & fin
    End Function

    <Fact>
    Public Sub Start_TheBuiltProgramKeepsRunningWithoutError()
        ' The path is quoted so a location with spaces stays one argument to mono.
        Dim lancement As New ProcessStartInfo("mono", """" & GetType(Colle_Txt.Coller).Assembly.Location & """") With
            {.UseShellExecute = False, .RedirectStandardError = True}
        Using programme = Process.Start(lancement)
            Dim arrete = programme.WaitForExit(4000)
            If Not arrete Then programme.Kill()
            ' The program passes only if it is still running after four seconds; its error output
            ' becomes the failure message.
            Assert.False(arrete, programme.StandardError.ReadToEnd())
        End Using
    End Sub

    <Fact>
    Public Sub Parcourir_ListsTheTxtFilesChecked_AndCancelKeepsAll()
        Cliquer("Parcourir", "OK")
        ' Sizes are the byte lengths of "beta" and "alpha", and ordinal order puts "B" before "a".
        Dim attendus = {"B.TXT 4 True", "a.txt 5 True"}
        Dim lus = Function() Liste.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & " " & i.SubItems(1).Text & " " & i.Checked).OrderBy(Function(s) s, StringComparer.Ordinal)
        Assert.Equal(attendus, lus())
        Assert.Equal("2 dossiers txt", fenetre.Controls("Label_nbre_dossiers").Text)
        Assert.Equal(dossier & "\", fenetre.Controls("Label_chemin").Text)

        ' Cancel must leave the earlier listing untouched, so the new d.txt must not appear.
        File.WriteAllText(Path.Combine(dossier, "d.txt"), "delta")
        Cliquer("Parcourir", "Cancel")
        Assert.Equal(attendus, lus())
        Assert.Equal(dossier & "\", fenetre.Controls("Label_chemin").Text)
    End Sub

    <Fact>
    Public Sub Enchainer_ChainsTheCheckedFiles_WithOrWithoutTheirNames_ThenClearsTheList()
        Cliquer("Parcourir", "OK")
        Element("B.TXT").Checked = False
        ' With TextBox1 left as it is, the output file checked below is test1.txt.
        Cliquer("Button1", "OK")
        Assert.Equal(Entete("a.txt") & Morceau("alpha"), Lire("test1.txt"))
        Assert.Equal(0, Liste.Items.Count)

        ' The new browse also lists test1.txt, so it is unchecked to keep it out of test2.txt.
        Cliquer("Parcourir", "OK")
        Element("B.TXT").Checked = False
        Element("test1.txt").Checked = False
        CType(fenetre.Controls("CheckBox1"), CheckBox).Checked = False
        fenetre.Controls("TextBox1").Text = "test2"
        Cliquer("Button1", "OK")
        Assert.Equal(Morceau("alpha"), Lire("test2.txt"))
    End Sub

    <Fact>
    Public Sub Enchainer_RefusesAnEmptyListOrABadName_AndAsksBeforeAddingToAListedTarget()
        Cliquer("Button1", "OK")
        File.WriteAllText(Path.Combine(dossier, "test1.txt"), "ancien")
        Cliquer("Parcourir", "OK")
        Element("B.TXT").Checked = False
        For Each nom In {"", "a.b"}
            fenetre.Controls("TextBox1").Text = nom
            Cliquer("Button1", "OK")
        Next
        ' The five entries are the four from setup plus test1.txt, so neither refused name wrote a
        ' file.
        Assert.Equal(5, Directory.GetFileSystemEntries(dossier).Length)

        fenetre.Controls("TextBox1").Text = "test1"
        Cliquer("Button1", "No")
        Assert.Equal("ancien", Lire("test1.txt"))
        Cliquer("Button1", "Yes", "OK")
        ' Only a.txt's part is appended after the old text, even though test1.txt itself is
        ' listed.
        Assert.Equal("ancien" & Entete("a.txt") & Morceau("alpha"), Lire("test1.txt"))
    End Sub

    <Fact>
    Public Sub DoubleClick_TogglesTheCheck_AndLetsNoErrorOut()
        Cliquer("Parcourir", "OK")
        Dim choisi = Element("a.txt")
        ' The double-click acts on the selected item.
        choisi.Selected = True
        ' OnDoubleClick is protected, so it is reached by reflection to raise DoubleClick without
        ' a real mouse.
        Dim doubleClic = GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        doubleClic.Invoke(Liste, {EventArgs.Empty})
        Assert.False(choisi.Checked)
        doubleClic.Invoke(Liste, {EventArgs.Empty})
        Assert.True(choisi.Checked)
    End Sub
End Class
