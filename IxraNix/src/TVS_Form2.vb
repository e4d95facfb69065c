' The drug sheet of the old Vidal screens: identity labels, the monograph pages (WebBrowser),
' substances and contraindications (TreeView, ListView) that TVS_Module1 fills.
Friend Class TVS_Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every control is Public WithEvents, so module code reads and fills them through the form, as
    ''' nv_charge_listetypes does with the check boxes, and the handlers below attach through
    ''' Handles clauses.
    ''' </summary>
    Public WithEvents TabStrip1 As System.Windows.Forms.TabControl
    Public WithEvents _TabStrip1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents _TabStrip1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents _TabStrip1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents _TabStrip1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents _TabStrip1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents label_nomcommercial As System.Windows.Forms.Label
    Public WithEvents Label_designation As System.Windows.Forms.Label
    Public WithEvents Label_cip As System.Windows.Forms.Label
    Public WithEvents Label_dosage As System.Windows.Forms.Label
    Public WithEvents Label_formegalenique As System.Windows.Forms.Label
    Public WithEvents Label_laboratoire As System.Windows.Forms.Label
    Public WithEvents Label_liste As System.Windows.Forms.Label
    Public WithEvents Label_nombre As System.Windows.Forms.Label
    Public WithEvents Label_prix As System.Windows.Forms.Label
    Public WithEvents Labelprixprise As System.Windows.Forms.Label
    Public WithEvents Label_taux As System.Windows.Forms.Label
    Public WithEvents Label_agrement As System.Windows.Forms.Label
    Public WithEvents Label_HOP1 As System.Windows.Forms.Label
    Public WithEvents Label_HOP2 As System.Windows.Forms.Label
    Public WithEvents Label_rmo As System.Windows.Forms.Label
    Public WithEvents Label_niveaugrav As System.Windows.Forms.Label
    Public WithEvents Check_p_actif As System.Windows.Forms.CheckBox
    Public WithEvents Comboclass As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' nv_charge_listetypes reads _Check1_0 to _Check1_6 in this order; each checked box appends
    ''' one product type to listetypes from index 1 upward, so the order of the checked boxes sets
    ''' the order of the types.
    ''' </summary>
    Public WithEvents _Check1_0 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_1 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_2 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_3 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_4 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_5 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_6 As System.Windows.Forms.CheckBox
    Public WithEvents _Option1_0 As System.Windows.Forms.RadioButton
    Public WithEvents _Option1_1 As System.Windows.Forms.RadioButton
    Public WithEvents List1 As System.Windows.Forms.ListBox
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents ListView3 As System.Windows.Forms.ListView
    Public WithEvents ListView4 As System.Windows.Forms.ListView
    Public WithEvents ListView5 As System.Windows.Forms.ListView
    Public WithEvents TreeView1 As System.Windows.Forms.TreeView
    Public WithEvents TreeView2 As System.Windows.Forms.TreeView
    Public WithEvents Text_conduite As System.Windows.Forms.TextBox
    Public WithEvents text_risque As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Of the browsers, only WBZoom and Web2 are printed from this form, chosen by the Tag of
    ''' Bt_imprimer.
    ''' </summary>
    Public WithEvents WBmonographie As System.Windows.Forms.WebBrowser
    Public WithEvents WBindications As System.Windows.Forms.WebBrowser
    Public WithEvents WBposologies As System.Windows.Forms.WebBrowser
    Public WithEvents WBrmo As System.Windows.Forms.WebBrowser
    Public WithEvents WBZoom As System.Windows.Forms.WebBrowser
    Public WithEvents Web2 As System.Windows.Forms.WebBrowser
    Public WithEvents Bt_imprimer As System.Windows.Forms.Button
    Public WithEvents Bt_fermer As System.Windows.Forms.Button

    ''' <summary>
    ''' The base Form constructor runs first, then InitializeComponent; both finish before the
    ''' caller receives the form, so whatever InitializeComponent sets up is in place before any
    ''' handler below can run.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only the exact string "1" selects WBZoom; any other Tag, including an unset one, which CStr
    ''' turns into an empty string, prints Web2. The dialog prints the document the chosen browser
    ''' holds at that moment.
    ''' </summary>
    Private Sub Bt_imprimer_Click(sender As Object, e As EventArgs) Handles Bt_imprimer.Click
        ' Tag 1 marks the zoomed monograph as the page to print.
        If CStr(Bt_imprimer.Tag) = "1" Then WBZoom.ShowPrintDialog() Else Web2.ShowPrintDialog()
    End Sub

    ''' <summary>
    ''' Close raises the form's closing events; a form shown without ShowDialog is then disposed,
    ''' while a modal one is only hidden, so its labels and lists keep their contents for the
    ''' caller.
    ''' </summary>
    Private Sub Bt_fermer_Click(sender As Object, e As EventArgs) Handles Bt_fermer.Click
        Me.Close()
    End Sub

End Class
