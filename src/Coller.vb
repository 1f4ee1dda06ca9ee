' Merges the .txt files of a chosen folder into one target .txt file in that same folder.
' Parcourir_Click asks for a folder, stores it in répertoire with a trailing backslash, and
' Liste_Dossiers fills ListView1 with that folder's .txt files, all checked. Button1_Click checks
' the name in TextBox1, adds ".txt", asks for confirmation if the file already exists, then
' appends the checked files to it. reinitialise empties the list afterwards, so the folder must be
' browsed again before another merge. Double-clicking a row toggles its check and opens the file
' in its default program.
Imports System.IO
Public Class Coller
    ''' <summary>
    ''' Folder path ending in "\" once set, so file names are joined to it directly; Button1_Click
    ''' and Liste_Dossiers both rely on this.
    ''' </summary>
    Dim répertoire As String
    Dim Cible As String
    Dim reponse As String
    Dim lblname As String
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("liste vide")
            Exit Sub
        End If
        If TextBox1.Text = "" Then
            MsgBox("Veuillez entrer un nom de destination", MsgBoxStyle.Exclamation, "Saisie incomplette")
            Exit Sub
        End If
        Cible = TextBox1.Text
        ' The name must have no extension, because ".txt" is added afterwards: "notes" passes and
        ' "notes.txt" is refused because of the dot.
        If texte_valide(Cible) = False Then
            Msgbox("nom du fichier cible non valide")
            Exit sub
        end if
        Cible += ".txt"
        Dim elmt As Integer
        For elmt = 0 To ListView1.Items.Count - 1
            ' UCase makes the match case-insensitive, so a listed "Notes.TXT" matches the target
            ' "notes.txt"; answering No stops before anything is written.
            If UCase(ListView1.Items(elmt).Text) = UCase(Cible) Then
                reponse = MsgBox("Le fichier : " & Cible & Chr(13) & "existe dans le répertoire cible." & Chr(13) & "Les fichiers txt y seront rajoutés", vbYesNo + MsgBoxStyle.Information)
                If reponse = vbNo Then Exit Sub
            End If
        Next
        If Not File.Exists(répertoire + Cible) Then
            System.IO.File.WriteAllText(répertoire + Cible, "")
        End If
        ' Files are appended in list order; an unchecked file is opened but its content is not
        ' read.
        Using ecrire_dans_fic_cible As StreamWriter = File.AppendText(répertoire + Cible)
            For elmt = 0 To listview1.items.count - 1
                ' The target is skipped, whatever the case of its name, so it is never read into itself
                ' while being appended to.
                If Not UCase(listview1.items(elmt).text) = UCase(Cible) Then ' on ne colle pas le fichier cible avec les fichiers txt
                    Using lire_txt As New StreamReader(répertoire + listview1.items(elmt).text)
                        If listview1.items(elmt).checked = True Then ' s'il y a une coche à coté du nom du fichier
                            If CheckBox1.checked =True Then 'la checkbox autorise l'ajout du nom du fichier au debut de son contenu
                                ' When CheckBox1 is ticked, the file name appears between two
                                ' blank lines as a heading above its content.
                                ecrire_dans_fic_cible.writeline("")
                                ecrire_dans_fic_cible.writeline(listview1.items(elmt).text)
                                ecrire_dans_fic_cible.writeline("")
                            End If
                            Dim texte As String = lire_txt.ReadToEnd() 'Puis on lit le contenu du fichier
                            ecrire_dans_fic_cible.WriteLine(texte)  'on retranscrit le  contenu du fichier source dans le fichier cible
                            ' TextBox2's text follows every file as a separator; because the
                            ' content is written with WriteLine, the separator always starts on
                            ' its own line.
                            ecrire_dans_fic_cible.WriteLine(textbox2.text)
                        End If
                    End Using
                End If
            Next
        End Using
        ' Clears the list but keeps répertoire, so clicking the button again before browsing shows
        ' "liste vide".
        reinitialise()
        msgbox("Ajout terminé")
    End Sub

    Private Sub Parcourir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Parcourir.Click

        Dim res As Object
        Dim app As Object
        app = CreateObject("Shell.Application")
        res = app.BrowseForFolder(0, "Choisir un répertoire", 528)
        ' The handler is only active after the dialog; on cancel res is Nothing, so res.Items
        ' raises and jumps to ERR_BF, where the Nothing test suppresses any message.
        On Error GoTo ERR_BF
        res = res.Items.Item
        répertoire = res.Path
        ListView1.Items.Clear()
        répertoire &= "\"
        Liste_Dossiers(répertoire)
        Label_chemin.Text = répertoire
        Exit Sub
ERR_BF:
        ' Once a folder is chosen, an error means it could not be listed: say so and reset.
        If Not res Is Nothing Then
            MsgBox("Le répertoire ne peut pas être listé : " & Err.Description, MsgBoxStyle.Exclamation)
            reinitialise()
        End If
    End Sub
    Public Sub Liste_Dossiers(ByVal MyPath)
        Dim nom_fichier As String
        Dim it As System.Windows.Forms.ListViewItem
        Dim info_fichier As System.IO.FileInfo
        If MyPath Is Nothing Then Exit Sub
        ' With the Directory attribute, Dir returns folders as well as files; GetAttr below
        ' filters out the folders, and Dir() with no argument continues the same enumeration.
        nom_fichier = Dir(MyPath, Microsoft.VisualBasic.FileAttribute.Directory)
        Do Until nom_fichier = ""
            If nom_fichier <> "." And nom_fichier <> ".." Then
                If (Microsoft.VisualBasic.GetAttr(MyPath & nom_fichier) And Microsoft.VisualBasic.FileAttribute.Directory) <> Microsoft.VisualBasic.FileAttribute.Directory Then
                    ' Right(…, 4) needs at least four characters; a name like "a.txt" passes both
                    ' tests.
                    If Len(nom_fichier) > 3 Then
                        If UCase(Microsoft.VisualBasic.Right(nom_fichier, 4)) = ".TXT" Then
                            info_fichier = New System.IO.FileInfo(MyPath & nom_fichier)
                            it = New System.Windows.Forms.ListViewItem
                            it.Text = nom_fichier
                            ' The second column shows the file size in bytes.
                            it.SubItems.Add(info_fichier.Length)
                            ListView1.Items.Add(it)
                        End If
                    End If
                End If
            End If
            nom_fichier = Dir()
        Loop
        If ListView1.Items.Count > 0 Then
            Dim elmt As Integer
            For elmt = 0 To ListView1.Items.Count - 1
                ListView1.Items(elmt).Checked = True
            Next
        End If
        ' The count label adds "s" only above one item, so 0 gives "0 dossier txt" and 2 gives "2
        ' dossiers txt".
        Label_nbre_dossiers.Text = ListView1.Items.Count & " dossier" & IIf(ListView1.Items.Count > 1, "s", "") & " txt"
    End Sub
    Function texte_valide(ByVal texte As String)
        ' InStr returns 0 when a character is absent, so the sum is 0, and the result True, only
        ' if none of the nine characters appears.
        texte_valide = InStr(texte, "\") + InStr(texte, "/") + InStr(texte, ":") + InStr(texte, "*") + InStr(texte, "?") + InStr(texte, "<") + InStr(texte, ">") + InStr(texte, "|") + InStr(texte, ".") = 0
    End Function
    Sub reinitialise()

        Listview1.items.clear()
        Label_chemin.text = "Choisir un dossier ( bouton parcourir...)"
    End Sub
    Private Sub Coller_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick

        ' Double-clicking flips the check of the first selected row, which decides whether
        ' Button1_Click includes that file.
        If listview1.selecteditems(0).checked = False Then
            ListView1.Selecteditems(0).checked=True
        else
            ListView1.Selecteditems(0).checked=False
        End If

        Try

            If Listview1.SelectedItems.Count = 0 Then Exit Sub 'valeur de sécurité

            lblname = ListView1.SelectedItems(0).Text

            ' Any exception raised while opening is caught by the empty Catch below and ignored.
            OpenFile(Label_chemin.Text + "\" + lblname)

        Catch ex As Exception

        End Try

    End Sub
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String,
        ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String,
        ByVal nShowCmd As Integer) As Integer

    Public Function OpenFile(ByRef File As String, Optional ByRef Parametres As String = "")
        'Cette fonction permet d'ouvrir un fichier dans le programme par défaut de la machine
        ShellExecute(Me.Handle.ToInt32(), "Open", File, Parametres, My.Application.Info.DirectoryPath, 1)
        ' ShellExecute's result is discarded, so callers always get 1 whether or not the file
        ' opened.
        Return 1
    End Function

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
