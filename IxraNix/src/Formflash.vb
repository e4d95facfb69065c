Option Strict Off
Option Explicit On

''' <summary>
''' Fiche flash du patient (code écran 10) : un résumé du dossier mis en page à partir d'un modèle
''' RTF de la table vtb_flashtype (identflash, nom, NomFichier), choisi dans Comboflash et rempli
''' par loadRTBflash avec les données du patient courant.
''' </summary>
Partial Friend Class Formflash
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True only at the end of Formflash_Load and back to False in FormClosed, so
    ''' Formflash_Activated does nothing before the first fill or after the form has closed.
    ''' </summary>
    Public chargee As Boolean = False
    ''' <summary>
    ''' Holds Val(identgene) from the last load_function_patient; Formflash_Activated refills the
    ''' form only when the current value differs from this one.
    ''' </summary>
    Private identcharge As Integer = -1

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
        ' The form is made an MDI child here in the constructor, and the MDI parent is shown at
        ' the same time.
        MdiParent = My.Forms.MDIForm1
        My.Forms.MDIForm1.Show()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private Sub Formflash_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' While enresize is True, the Activated and SelectedIndexChanged handlers exit at once, so
        ' filling Comboflash here does not fill the text too early.
        enresize = True
        varformulaire = Me.Name
        Me.BackColor = MDIForm1.BackColor
        ' MDIForm1.Tag is used as a counter: it goes up by one here and down by one in FormClosed.
        MDIForm1.Tag = CDbl(MDIForm1.Tag) + 1
        BCOLOR = loadsize(Me, "ficheflash")
        If g_form_max Then Me.WindowState = FormWindowState.Maximized
        Comboflash.Items.Clear()
        loadcomboflash(Comboflash)
        TLP0.Dock = DockStyle.Fill
        enresize = False
        chargee = True
        load_function_patient()
        ResizeWallpaper(Me, Me.Name)
        Color_Barre(Me.BackColor, False)
    End Sub

    ''' <summary>Montre le patient courant et remplit la fiche avec le modèle choisi.</summary>
    Public Sub load_function_patient()
        _Label3_6.Text = Trim(Form2.nom.Text & " " & Form2.Prenom.Text)
        ' Without g_droitINS, the name shown goes through replace_all with "*".
        If g_droitINS = False Then _Label3_6.Text = replace_all(_Label3_6.Text, "*")
        identcharge = Val(identgene)
        ' Setting SelectedIndex to 0 raises SelectedIndexChanged, which calls loadRTBflash because
        ' enresize is already False, so the Else branch avoids filling twice. With an empty combo,
        ' loadRTBflash still runs with nothing selected.
        If Comboflash.SelectedIndex < 0 And Comboflash.Items.Count > 0 Then
            Comboflash.SelectedIndex = 0
        Else
            loadRTBflash(Comboflash, RichTextBoxflash, True)
        End If
    End Sub

    Private Sub Formflash_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        varformulaire = Me.Name
        If enresize Or Not chargee Then Exit Sub
        If identcharge <> Val(identgene) Then load_function_patient()
    End Sub

    Private Sub Comboflash_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Comboflash.SelectedIndexChanged
        If enresize Then Exit Sub
        loadRTBflash(Comboflash, RichTextBoxflash, True)
    End Sub

    Private Sub BTfermer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTfermer.Click
        Me.Close()
    End Sub

    Private Sub Bt_suite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_suite.Click
        load_btsuite_ecran(10)
    End Sub

    Private Sub Formflash_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Catches a failed CDbl conversion of MDIForm1.Tag, so closing still goes on.
            MDIForm1.Tag = CDbl(MDIForm1.Tag) - 1
        Catch ex As Exception
        End Try
        ' The size is saved only from the Normal state and when menu option 6 is checked. Each
        ' dimension is multiplied by 15 and stored under the key "ficheflash", the same key that
        ' Load passes to loadsize.
        If Me.WindowState = FormWindowState.Normal And MDIForm1._menuoption_6.Checked Then
            savesize(15 * Me.Width, 15 * Me.Height, 15 * Me.Top, 15 * Me.Left, Me.WindowState, ColorTranslator.ToOle(Me.BackColor), "ficheflash")
        End If
        chargee = False
        varformulaire = "aucun"
        If g_form_max Then Check_Form2_visible(Me.Name)
    End Sub

End Class
