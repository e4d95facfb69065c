Partial Class Form2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()

        lvDispositifsMedicaux = Nothing
        antearray = New Short(7) {}
        l_enresize = True
        l_saved = False
        idPatINS = New ArrayList()
        sauveALD = False
        initALD = False
        utilisateursInterdits = New ArrayList()
        handlerAdded = False
        RVICPT = 0
        RVISel = 0
        actualCacheLength = listViewCacheSize
        chargee = False
        identiteUtilise = ""
        insUtilise = False
        autorisationEnvoiDMP = False
        mutexCache = New System.Threading.Mutex()
        listeCommentairesDispositifsMed = New List(Of String)()
        listeCommentairesDirectivesAnticipees = New List(Of String)()
        listeCommentairesStatutFonctionel = New List(Of String)()
        Declaration.enresize = True

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.MdiParent = MDIForm1
        MDIForm1.Show()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents _Command_P_0 As Button
    Public WithEvents Combo5 As ComboBox
    Public WithEvents Checknot As CheckBox
    Public WithEvents btrechconf As Button
    Public WithEvents Combo2 As ComboBox
    Public WithEvents critere As TextBox
    Public WithEvents Combo1 As ComboBox
    Public WithEvents btend As Button
    Public WithEvents Option1 As RadioButton
    Public WithEvents Option2 As RadioButton
    Public WithEvents Combo6 As ComboBox
    Public WithEvents _Command_P_1 As Button
    Public WithEvents Label8 As Label
    Public WithEvents Label13 As Label
    Public WithEvents Label12 As Label
    Public WithEvents Panel3D2 As Panel
    Public WithEvents text_renommer As TextBox
    Public WithEvents Command2 As Button
    Public WithEvents btsave As Button
    Public WithEvents Listrecherchetype As ListBox
    Public WithEvents Text3 As TextBox
    Public WithEvents Grid2 As ListView
    Public WithEvents SSCommand9 As Button
    Public WithEvents SSCommand10 As Button
    Public WithEvents ImageList2 As ImageList
    Public WithEvents Panel_liens As Panel
    Public WithEvents btepifermer As Button
    Public WithEvents Btepirechercher As Button
    Public WithEvents btnouvelle As Button
    Public WithEvents nombre As Label
    Public WithEvents Label16 As Label
    Public WithEvents Check_archive As CheckBox
    Public WithEvents Label_vnomini As Label
    Public WithEvents Command3D3 As Button
    Public WithEvents recherche As TextBox
    Public WithEvents _Bt_suite_1 As Button
    Public WithEvents Bt_requetesmall As Button
    Public WithEvents Bt_exporterdossier As Button
    Public WithEvents Bt_imprimerliste As Button
    Public WithEvents Bt_exporterliste As Button
    Public WithEvents bt_requete As Button
    Public WithEvents _ssCommand4_1 As Button
End Class
