Option Strict Off
Option Explicit On

Imports DAO

''' <summary>
''' The rights of the users (utilisateurs.droits): one line per node of the rights tree that
''' FormParamUsers shows, "level TAB key TAB caption TAB value TAB image TAB selected image".
''' Level 1 is a screen (its key is the screen's name), level 01 an action on it (Lecture,
''' Création, Modification, Suppression; key and caption are the action). An action whose value is
''' 0 is refused; a user without rights, or a screen or an action not listed, is allowed.
''' </summary>
Public Module Utilisateurs

    Private ReadOnly ecrans As String()() = {
        New String() {"Form2", "Dossier patient"},
        New String() {"Form3", "Consultation"},
        New String() {"Form4ord", "Ordonnance"},
        New String() {"Form5cer", "Certificat"},
        New String() {"Form7cou", "Courrier"},
        New String() {"Form8cro", "Compte rendu opératoire"},
        New String() {"Form6cor", "Correspondance"},
        New String() {"Bio_Form", "Biologie"},
        New String() {"Formcptabilisation", "Comptabilité"},
        New String() {"FormFlash", "Fiche flash"},
        New String() {"Formparam", "Paramètres"}}
    Private ReadOnly actions As String() = {"Lecture", "Création", "Modification", "Suppression"}

    Private droitsUtilisateur As String = Nothing
    Private droitsDe As String = Nothing

    ''' <summary>The rights of a new user: every action of every screen allowed.</summary>
    Public Function droits_defaut() As String
        Dim lignes As New List(Of String)
        lignes.Add(String.Join(vbTab, {"1", "profil", "Administrateur", "Administrateur", "12", "12"}))
        For Each e In ecrans
            lignes.Add(String.Join(vbTab, {"1", e(0), e(1), "", "12", "12"}))
            For Each a In actions
                lignes.Add(String.Join(vbTab, {"01", a, a, "1", "12", "12"}))
            Next
        Next
        Return String.Join(vbLf, lignes) & vbLf
    End Function

    ' The rights of the current user, read once per user.
    Private Function droitsCourants() As String
        If droitsDe = G_IdentUser AndAlso droitsUtilisateur IsNot Nothing Then Return droitsUtilisateur
        droitsUtilisateur = ""
        droitsDe = G_IdentUser
        Try
            Dim rs As Recordset = mydb.OpenRecordset("select * from utilisateurs  where identifiant = " & Val(G_IdentUser), RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            If Not rs.EOF Then droitsUtilisateur = fonctionsCommunes.videsinull(rs.Fields("droits"))
            rs.Close()
        Catch ex As Exception
            Divers.Log("droits : " & ex.Message)
        End Try
        Return droitsUtilisateur
    End Function

    ''' <summary>Forgets the rights read, so that the next check reads them again (after a change of user or of rights).</summary>
    Public Sub relire_droits()
        droitsUtilisateur = Nothing
    End Sub

    ''' <summary>True when the current user may do l_action on the screen l_ecran.</summary>
    Public Function controle_droit(ByVal l_ecran As String, ByVal l_action As String) As Boolean
        Dim droits As String = droitsCourants()
        If droits = "" Then Return True
        Dim dansEcran As Boolean = False
        For Each ligne As String In droits.Split(ChrW(10))
            Dim t As String() = ligne.Split(ChrW(9))
            If t.Length < 4 Then Continue For
            If t(0) = "1" Then
                dansEcran = String.Equals(t(1), l_ecran, StringComparison.OrdinalIgnoreCase)
            ElseIf dansEcran AndAlso String.Equals(t(1), l_action, StringComparison.OrdinalIgnoreCase) Then
                Return t(3) <> "0"
            End If
        Next
        Return True
    End Function

    ''' <summary>Greys, on the tool bar and in the File menu, what the current user may not do on the screen.</summary>
    Public Sub active_control_droit(ByVal l_ecran As String)
        Try
            Dim creation As Boolean = controle_droit(l_ecran, "Création")
            Dim suppression As Boolean = controle_droit(l_ecran, "Suppression")
            ToolStripButton_Module.TSB_Button_enabled(MDIForm1.ToolStrip1, "nouveau", creation)
            ToolStripButton_Module.TSB_Button_enabled(MDIForm1.ToolStrip1, "supprimer", suppression)
            If l_ecran = "Form2" Then
                MDIForm1._menufichier_3.Enabled = creation
                MDIForm1._menufichier_11.Enabled = suppression
                Form2.BTsupprimer.Enabled = suppression
            End If
        Catch ex As Exception
            Divers.Log("active_control_droit : " & ex.Message)
        End Try
    End Sub

End Module
