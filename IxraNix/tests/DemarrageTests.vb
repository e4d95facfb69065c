Imports Xunit
Imports IxraNix

''' <summary>
''' The start of the program behind its licence check, on the shipped data (IxraNix/data): the
''' connection window and the main and accounting bases; then the main window's start as the program
''' runs it (password, menus, tool bar, status bar, the patient screen) and the screens its menus open.
''' </summary>
Public Class DemarrageTests

    Private Shared Function principal() As MDIForm1
        Return IxraNix.My.MyProject.Forms.MDIForm1
    End Function

    <Fact>
    Public Sub Connexion_et_bases_ouvertes()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Using r As New Repondeur
            ' frmUser takes the only user and makes his ini the program's; the bases it names are opened.
            ouvrirSession()
            Assert.Equal("1", G_IdentUser)
            Assert.EndsWith("ixranix.ini", Filenameini)
            Assert.Equal("medecin", CStr(lire("select nomuti from utilisateurs", "nomuti")).Trim())
            Assert.NotNull(lire("select count(*) as n from ACTES", "n", mydbc))
        End Using
    End Sub

    ' The main window's start runs once a process, so its jobs follow one another here.
    <Fact>
    Public Sub Fenetre_principale_mot_de_passe_menus_et_barre()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Using r As New Repondeur
            ouvrirSession()
            ' The main window's Load: connection window, password, bases, then the patient screen. Its
            ' password window is given a wrong password first: refused and asked again; the user's
            ' (typed by the Repondeur) is accepted.
            Dim mpas As FormMpas = IxraNix.My.MyProject.Forms.FormMpas
            AddHandler mpas.Shown, Sub()
                                       mpas.Text1.Text = "faux"
                                       mpas.BtOk.PerformClick()
                                   End Sub
            ' (The password is asked when no CPS card is to be read.)
            WritePrivateProfileString("option", "lectureCPS", "no", Filenameini)
            Dim m As MDIForm1 = principal()
            m.Show()
            Dim limite As Date = Now.AddSeconds(60)
            While Not (is_form_load("Form2", False) AndAlso IxraNix.My.MyProject.Forms.Form2.Visible) AndAlso Now < limite
                Application.DoEvents()
            End While
            Application.DoEvents()
            m.Timer2.Enabled = False
            Assert.Contains("Mot de passe incorrect, recommencez.", r.textes)
            Assert.False(mpas.Visible)
            ' No step of the start failed, and the main window is there around the patient screen.
            Assert.DoesNotContain(r.titres, Function(t) t.Contains("a été générée par"))
            Assert.True(m.Visible AndAlso m.Enabled, String.Join(" | ", r.textes))
            Assert.Contains(m.MainMenu1.Items.Cast(Of ToolStripItem)(), Function(i) i.Text.Replace("&", "") = "Fichier")
            Assert.Contains(m.ToolStrip1.Items.Cast(Of ToolStripItem)(), Function(i) i.Text = "Consultation")
            ' The patient screen is the active one: the bar's Nouveau is on, as its own.
            Assert.True(m.ToolStrip1.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Nouveau").Enabled)
            Assert.True(m.Statusbar1.Visible)
            Assert.Same(m, IxraNix.My.MyProject.Forms.Form2.MdiParent)

            ' Without a current patient the screens of a patient stay closed.
            identgene = "0"
            m._menuecran_2.PerformClick()
            Assert.False(is_form_load("Form5cer", False))

            ' With one (offered again as Form2 offers them), the menu item opens its screen...
            patientCourant()
            LISTPATIENT.griseobjet()
            m._menuecran_2.PerformClick()
            Application.DoEvents()
            Assert.True(is_form_load("Form5cer", False), String.Join(" | ", r.textes))
            Assert.Same(IxraNix.My.MyProject.Forms.Form5cer, m.ActiveMdiChild)

            ' ... and so does the bar's button, clicked with the mouse (under Mono PerformClick does not
            ' raise the bar's ItemClicked).
            Dim bouton As ToolStripItem = m.ToolStrip1.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Courrier")
            Dim e As New MouseEventArgs(MouseButtons.Left, 1, bouton.Bounds.X + bouton.Width \ 2, bouton.Bounds.Y + bouton.Height \ 2, 0)
            For Each souris As String In {"OnMouseMove", "OnMouseDown", "OnMouseUp"}
                appeler(m.ToolStrip1, souris, e)
            Next
            Application.DoEvents()
            Assert.True(is_form_load("Form7cou", False), String.Join(" | ", r.textes))

            ' A drop-down stays open when the pointer leaves the window onto it, and closes when it goes elsewhere.
            Dim fichier As ToolStripMenuItem = CType(m.MainMenu1.Items(0), ToolStripMenuItem)
            fichier.ShowDropDown()
            Application.DoEvents()
            Cursor.Position = New Drawing.Point(fichier.DropDown.Bounds.X + 10, fichier.DropDown.Bounds.Y + 10)
            appeler(m, "OnMouseLeave")
            Assert.True(fichier.DropDown.Visible)
            Cursor.Position = New Drawing.Point(fichier.DropDown.Bounds.Right + 50, fichier.DropDown.Bounds.Bottom + 50)
            appeler(m, "OnMouseLeave")
            Assert.False(fichier.DropDown.Visible)
        End Using
        fermerTout(True)
    End Sub

End Class
