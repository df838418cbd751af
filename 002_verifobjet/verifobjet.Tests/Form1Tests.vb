Imports System.IO
Imports System.Reflection
Imports verifobjet
Imports Xunit

' One class, so that the tests, which share WinForms and the run folder, run one after another.
Public Class Form1Tests

    ' A description with a parameter, a section, two calculations, three points and three lines.
    Const Cadre As String = "pa" & vbLf & "L" & vbLf & "1000" & vbLf & "0" & vbLf & "0" & vbLf & vbLf &
        "pr" & vbLf & "2" & vbLf & "1" & vbLf & "0" & vbLf & "0" & vbLf & vbLf &
        "ca" & vbLf & "H" & vbLf & "pht1" & vbLf & "*" & vbLf & "2" & vbLf & vbLf &
        "wh" & vbLf & "1" & vbLf & "0" & vbLf & "0" & vbLf & "0" & vbLf & vbLf &
        "id" & vbLf & "L" & vbLf & "0" & vbLf & "0" & vbLf & "0" & vbLf & vbLf &
        "wh" & vbLf & "2" & vbLf & "0" & vbLf & "0" & vbLf & "0" & vbLf & vbLf &
        "id" & vbLf & "0" & vbLf & "H" & vbLf & "0" & vbLf & "0" & vbLf & vbLf &
        "wh" & vbLf & "3" & vbLf & "0" & vbLf & "0" & vbLf & "0" & vbLf & vbLf &
        "ca" & vbLf & "D" & vbLf & "wh1" & vbLf & "wh3" & vbLf & "VL" & vbLf & vbLf &
        "mo" & vbLf & "wh1" & vbLf & "0" & vbLf & "0" & vbLf & "0" & vbLf & vbLf &
        "dr" & vbLf & "wh3" & vbLf & "0" & vbLf & "0" & vbLf & "0" & vbLf

    ' The window as after opening a file that holds texte (chemin and enregistrement as the open
    ' menu sets them).
    Private Shared Function Fenetre(ByVal texte As String) As Form1
        ' Main is not run here, so the folder and both tables are set up the way Main sets them
        ' before a form exists; the base folder keeps its trailing separator, which Path.Combine
        ' accepts.
        Module1.dossinstal = AppDomain.CurrentDomain.BaseDirectory
        Module1.chargercatalogue()
        Module1.chargercouleurs()
        ' File.WriteAllText does not create folders, so the run folder must already hold
        ' CreationObjets3D.
        Dim fichier As String = Path.Combine(Module1.dossinstal, "CreationObjets3D", "essai.txt")
        File.WriteAllText(fichier, texte)
        Dim f As New Form1
        f.Show()
        ' The text is set after Show, so it is what the box holds once the form's Load handler has
        ' run.
        f.RichTextBox1.Text = texte
        For Each champ As String In {"chemin", "enregistrement"}
            ' GetField finds only non-public instance fields, so if either name were missing it
            ' would return Nothing and SetValue would throw.
            GetType(Form1).GetField(champ, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, fichier)
        Next
        Return f
    End Function

    ' Runs action and gives back the text of the message box it shows, which it closes.
    Private Shared Function Message(ByVal action As Action) As String
        Dim texte As String = Nothing
        ' The timer ticks on the message loop, so it fires while the modal box opened by action is
        ' waiting.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each b As Form In Application.OpenForms
                                   If Not TypeOf b Is Form1 Then
                                       ' The box is taken to be the first open form other than
                                       ' Form1, and its text is read from its private field
                                       ' msgbox_text.
                                       texte = b.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(b)
                                       ' Closing the box ends its modal wait, which lets action
                                       ' return.
                                       b.Close()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        ' If action shows no box, texte stays Nothing.
        action()
        ' Disposing stops the timer, so it cannot close a dialog opened by a later test.
        t.Dispose()
        Return texte
    End Function

    ' The second end of each segment of poutres.txt, as "-x y z".
    Private Shared Function Fins() As List(Of String)
        Dim l() As String = File.ReadAllLines(Path.Combine(Module1.dossinstal, "poutres.txt"))
        Dim i As Integer = 23
        Dim liste As New List(Of String)
        While i < l.Length
            If l(i) = "5" Then liste.Add(l(i + 9) & " " & l(i + 11) & " " & l(i + 10)) : i += 12 Else i += 8
        End While
        Return liste
    End Function

    ' Runs action, answering each dialog it opens with the button of the next caption.
    Private Shared Sub Repondre(ByVal action As Action, ByVal ParamArray boutons() As String)
        ' n is the number of dialogs answered so far and picks the caption for the next one.
        Dim n As Integer = 0
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each b As Form In Application.OpenForms
                                   If Not TypeOf b Is Form1 And n < boutons.Length Then
                                       ' Controls are visited in tab order until a Button is found
                                       ' whose text, with "&" removed, equals the expected
                                       ' caption.
                                       Dim c As Control = b.GetNextControl(Nothing, True)
                                       While c IsNot Nothing AndAlso Not (TypeOf c Is Button And c.Text.Replace("&", "") = boutons(n))
                                           c = b.GetNextControl(c, True)
                                       End While
                                       ' If no button matches, nothing is clicked and the next
                                       ' tick tries again; once every caption is used, further
                                       ' dialogs stay open.
                                       If c IsNot Nothing Then n += 1 : CType(c, Button).PerformClick()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        action()
        t.Dispose()
    End Sub

    <Fact>
    Public Sub Demarrage_charge_le_catalogue()
        ' Application.Run in Main blocks until its form closes, so the timer closes it after one
        ' second; it stops first so that it acts only once.
        Dim t As New Timer With {.Interval = 1000}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Application.OpenForms(0).Close()
                           End Sub
        t.Start()
        Module1.Main()
        Dim l() As String = File.ReadAllLines(Path.Combine(Module1.dossinstal, "catalo.dvy"))
        Assert.Equal(l(21), Module1.TableauDeStruct(2).nom)
        Assert.Equal(Val(l(22)), Module1.TableauDeStruct(2).hauteur)
        Assert.Equal(Val(l(23)), Module1.TableauDeStruct(2).largeur)
    End Sub

    <Fact>
    Public Sub Verifier_liste_points_calculs_et_profil()
        Using f As Form1 = Fenetre(Cadre)
            f.Button1.PerformClick()
            ' Cadre has 11 groups (pa, pr, ca, three wh, two id, ca, mo, dr), one listed item
            ' each.
            Assert.Equal(11, f.ListView1.Items.Count)
            f.ListBox4.SelectedIndex = 2
            Assert.Equal("X  1000", f.TextBox23.Text)
            ' H is pht1 * 2, and pht1 is the hauteur of catalogue row 2, named by the pr group.
            Assert.Equal("Y  " & CStr(2 * Module1.TableauDeStruct(2).hauteur), f.TextBox22.Text)
            f.ListBox2.SelectedIndex = 1
            Assert.Equal("D", f.TextBox19.Text)
            ' D runs from wh1 at (0, 0, 0) to wh3 at (1000, 2·hauteur, 0); with a hauteur of 200,
            ' for example, it is √(1000² + 400²), shown as 1077.033.
            Assert.Equal(CStr(Math.Round(Math.Sqrt(1000 ^ 2 + (2 * Module1.TableauDeStruct(2).hauteur) ^ 2), 3)), f.TextBox28.Text)
            Assert.Equal(Module1.TableauDeStruct(2).nom, f.TextBox33.Text)
            Assert.Equal("pht1 = " & CStr(Module1.TableauDeStruct(2).hauteur), f.TextBox12.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Verifier_sans_ligne_vide_apres_le_dernier_groupe()
        Using f As Form1 = Fenetre(Cadre.TrimEnd(vbLf))
            ' poutres.txt is deleted first, so the assertion below shows that this check wrote it
            ' again.
            File.Delete(Path.Combine(Module1.dossinstal, "poutres.txt"))
            f.Button1.PerformClick()
            Assert.Equal(11, f.ListView1.Items.Count)
            Assert.True(File.Exists(Path.Combine(Module1.dossinstal, "poutres.txt")))
        End Using
        ' A last group cut to four lines, with nothing after it, is reported on its missing line.
        Using f As Form1 = Fenetre(Cadre.Remove(Cadre.Length - 3))
            Assert.Equal("Il manque la 5ème ligne du groupe en ligne n°65", Message(Sub() f.Button1.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub Rouvrir_garde_la_derniere_fin_de_ligne_et_se_verifie()
        Using f As Form1 = Fenetre(Cadre)
            f.MenuItem3.PerformClick()
            f.RichTextBox1.Text = ""
            ' The file written by Fenetre is reopened through the dialog, whose Open button
            ' Repondre presses.
            f.OpenFileDialog1.FileName = Path.Combine(Module1.dossinstal, "CreationObjets3D", "essai.txt")
            Repondre(Sub() f.MenuItem2.PerformClick(), "Open")
            Assert.Equal(Cadre, f.RichTextBox1.Text)
            f.Button1.PerformClick()
            Assert.Equal(11, f.ListView1.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Quitter_puis_annuler_l_enregistrement_garde_la_fenetre()
        Using f As Form1 = Fenetre(Cadre)
            ' The added "!" makes the text differ from the saved file, so quitting asks whether to
            ' save; Yes is answered, then Cancel.
            f.RichTextBox1.AppendText("!")
            Repondre(Sub() f.MenuItem9.PerformClick(), "Yes", "Cancel")
            Assert.True(f.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Inserer_un_point_wh()
        Using f As Form1 = Fenetre("")
            f.NumericUpDown1.Value = 5
            f.Button3.PerformClick()
            ' An empty box receives the wh group with the number from NumericUpDown1, framed by
            ' blank lines, and the counter moves on to 6.
            Assert.Equal({"", "wh", "5", "0", "0", "0", ""}, f.RichTextBox1.Lines)
            Assert.Equal(6, f.NumericUpDown9.Value)
        End Using
    End Sub

    ' Trou's n, whose box sets no value: a figure typed and Trou clicked ends the t1 block, at first and
    ' after a click has read the box.
    <Fact>
    Public Sub Trou_prend_le_n_tape()
        Using f As Form1 = Fenetre("")
            For Each n As String In {"5", "12", "7"}
                f.RichTextBox1.Text = ""
                ' The figure goes into the NumericUpDown's only TextBox; Single throws if there is
                ' not exactly one.
                f.NumericUpDown4.Controls.OfType(Of TextBox)().Single().Text = n
                f.Button6.PerformClick()
                Assert.Equal({"t1", "", "", "", n}, f.RichTextBox1.Lines.Skip(15).Take(5))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Mot_inconnu_signale_sur_sa_ligne()
        Using f As Form1 = Fenetre(Cadre.Replace("mo" & vbLf, "zz" & vbLf))
            Dim texte As String = Message(Sub() f.Button1.PerformClick())
            Assert.Equal("Fonction inconnu : zz, en ligne 55", texte)
            Assert.Equal(54, f.RichTextBox1.GetLineFromCharIndex(f.RichTextBox1.SelectionStart))
            ' Nothing is listed when the check stops on an unknown keyword.
            Assert.Equal(0, f.ListView1.Items.Count)
        End Using
        ' A one-letter unknown keyword on line 1 is selected from the text's start, in red.
        Using f As Form1 = Fenetre("x" & vbLf & "L" & vbLf & "1000" & vbLf & "a" & vbLf & "b")
            Assert.Equal("Fonction inconnu : x, en ligne 1", Message(Sub() f.Button1.PerformClick()))
            ' Only the single letter x is selected.
            Assert.Equal({0, 1}, {f.RichTextBox1.SelectionStart, f.RichTextBox1.SelectionLength})
            Assert.Equal(Drawing.Color.Red.ToArgb(), f.RichTextBox1.SelectionColor.ToArgb())
            Assert.True(f.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Export_3D_ecrit_les_segments()
        Using f As Form1 = Fenetre(Cadre)
            f.MenuItem13.PerformClick()
            Assert.Equal({"-1000 0 0", "-1000 " & CStr(2 * Module1.TableauDeStruct(2).hauteur) & " 0", "-1000 " & CStr(2 * Module1.TableauDeStruct(2).hauteur) & " 0"}, Fins())
        End Using
    End Sub

    ' With the X mirror on, tr 1 0 0 is mirrored to -1, which is still a centre and not "the last
    ' point". The id after the frame starts from its last corner, and sets the extent.
    <Fact>
    Public Sub Export_3D_miroir_X_centre_le_cadre_tr_sur_ses_coordonnees()
        Dim texte As String = "mo" & vbLf & "500" & vbLf & "500" & vbLf & "0" & vbLf & "0" & vbLf & vbLf &
            "tr" & vbLf & "1" & vbLf & "0" & vbLf & "0" & vbLf & "0" & vbLf & vbLf &
            "t1" & vbLf & "100" & vbLf & "0" & vbLf & "0" & vbLf & "0" & vbLf & vbLf &
            "t2" & vbLf & "0" & vbLf & "100" & vbLf & "0" & vbLf & "0" & vbLf & vbLf &
            "id" & vbLf & "0" & vbLf & "0" & vbLf & "0" & vbLf & "0" & vbLf
        Using f As Form1 = Fenetre(texte)
            ' symetrieX3D is shared module state, reset in Finally so that later tests see it off
            ' even if the export throws.
            Module1.symetrieX3D = True
            Try
                f.MenuItem13.PerformClick()
            Finally
                Module1.symetrieX3D = False
            End Try
            Assert.Equal({"1 100 0", "-99 0 0", "1 -100 0", "101 0 0", "101 0 0"}, Fins())
            ' The fourth line of poutres.txt holds the extent the test expects, 106.
            Assert.Equal("106", File.ReadAllLines(Path.Combine(Module1.dossinstal, "poutres.txt"))(3))
        End Using
    End Sub

    <Fact>
    Public Sub Premier_demarrage_exporte_la_grille_par_defaut()
        ' With vbpara3D.dvy deleted, the form created by Fenetre has no settings file to read.
        File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "vbpara3D.dvy"))
        Module1.grille3D = False
        Using f As Form1 = Fenetre(Cadre)
            f.MenuItem13.PerformClick()
            Dim l() As String = File.ReadAllLines(Path.Combine(Module1.dossinstal, "poutres.txt"))
            ' The first record after the header is expected to be the 8-line grid record, starting
            ' with 2.
            Assert.Equal({"2", "51", "51", "51", "300", "200", "100", "1"}, l.Skip(23).Take(8))
        End Using
    End Sub

    <Fact>
    Public Sub Enregistrer_deux_fois_ecrit_le_texte_et_sa_copie_datee()
        Using f As Form1 = Fenetre("")
            f.RichTextBox1.Text = "!"
            Dim temp As String = Path.Combine(Module1.dossinstal, "temp")
            ' temp is emptied so that Assert.Single counts only the copies made below.
            If Directory.Exists(temp) Then Directory.Delete(temp, True)
            ' Waiting until a new second starts keeps both saves within one second; since the
            ' copy's name ends with seconds, they give a single file holding the later text.
            Threading.Thread.Sleep(1000 - Now.Millisecond)
            f.MenuItem3.PerformClick()
            f.RichTextBox1.Text = Cadre
            f.MenuItem3.PerformClick()
            ' Carriage returns are removed before comparing, so the file's line endings do not
            ' matter.
            Assert.Equal(Cadre, File.ReadAllText(Path.Combine(Module1.dossinstal, "CreationObjets3D", "essai.txt")).Replace(vbCr, ""))
            Dim copie As String = Assert.Single(Directory.GetFiles(temp))
            Assert.Matches("^\d{6,8} \d+h\d+m\d+s\.txt$", Path.GetFileName(copie))
            Assert.Equal(Cadre, File.ReadAllText(copie).Replace(vbCr, ""))
        End Using
    End Sub

    <Fact>
    Public Sub Conversion_sur_des_fichiers_existants_donne_le_texte_seul()
        Dim dossier As String = Path.Combine(Path.GetTempPath(), "verifobjet_conv")
        If Directory.Exists(dossier) Then Directory.Delete(dossier, True)
        Directory.CreateDirectory(dossier)
        ' Encoding.UTF8 writes a byte order mark, which the round trip must bring back for the
        ' byte comparison below to hold.
        File.WriteAllText(Path.Combine(dossier, "utf8.txt"), "! poutre élévation à 45°", System.Text.Encoding.UTF8)
        ' The targets already exist with other text, so the conversions must replace their
        ' contents.
        File.WriteAllText(Path.Combine(dossier, "ansi.txt"), "ancien")
        File.WriteAllText(Path.Combine(dossier, "retour.txt"), "ancien")
        Using f As New Form1
            f.UTF8_to_ANSI(Path.Combine(dossier, "utf8.txt"), Path.Combine(dossier, "ansi.txt"))
            f.ANSI_to_UTF8(Path.Combine(dossier, "ansi.txt"), Path.Combine(dossier, "retour.txt"))
        End Using
        ' The ANSI file must hold exactly the code page 1252 bytes of the text, with no mark in
        ' front.
        Assert.Equal(System.Text.Encoding.GetEncoding(1252).GetBytes("! poutre élévation à 45°"), File.ReadAllBytes(Path.Combine(dossier, "ansi.txt")))
        Assert.Equal(File.ReadAllBytes(Path.Combine(dossier, "utf8.txt")), File.ReadAllBytes(Path.Combine(dossier, "retour.txt")))
    End Sub
End Class
