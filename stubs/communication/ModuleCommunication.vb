' Stand-in for the outside communication program: the module that fetched the laboratories' HPRIM results and the
' practice's messages, filed them into its base (kermed.mdb, fhprim.ini [database] chemin) and its folders, and whose
' rows IxraNix lists in "Gestion des messages". It fetches no mail: it takes what is dropped into a folder (its
' second argument) and files each one as that program did, through the program's own routines (Teleservices'
' OutilsCommunication, IxraNix's patient record):
' - an HPRIM file: a folder of its own under general.rep and a historique row (TraitementPieceJointeHPRIM with
'   genererlignehistorique), under the practice's association LABOFISI/CABFISI/FISI, with the patient of its header
'   (infosPatient) and its criticality from the result flags (1: H or L, 2: HH or LL);
' - a message folder (entete.txt and its attachments): moved under general.rep, with its historique row.
'   cd <run folder> ; mono ModuleCommunication.exe <fhprim.ini> <drop folder>
Imports System.IO
Imports Teleservices

Module ModuleCommunication

    Sub Main(ByVal args() As String)
        hprimIni = Path.GetFullPath(args(0))
        Dim depot As String = Path.GetFullPath(args(1))
        Directory.CreateDirectory(depot)
        structures_publiques_generalesVB.teleservices_dossier_patient = New IxraNix.Interface_teleservices_dossier_patient_entree
        KermedDb = structures_publiques_generalesVB.teleservices_dossier_patient.getHprimDatabase()
        checkFMBd()
        ' The program's patient record reads the practice's base from its module Declaration (Friend): given it here.
        GetType(IxraNix.Interface_teleservices_dossier_patient_entree).Assembly.GetType("IxraNix.Declaration").GetField("mydb").SetValue(Nothing, integ_bd)
        Dim rs As DAO.Recordset = KermedDb.OpenRecordset("select * from parametres WHERE laboratoire='LABOFISI' AND medecin='FISI' AND cabinet='CABFISI'")
        medrep = CStr(rs.Fields("chemdata").Value)
        rs.Close()
        rs = KermedDb.OpenRecordset("select rep from general")
        Dim rep As String = Path.GetFullPath(CStr(rs.Fields("rep").Value).Replace("\", "/"))
        rs.Close()
        Do
            For Each f As String In Directory.GetFiles(depot)
                If Not EnCoursUtilisation(f) Then deposerFichier(f, rep)
            Next
            For Each d As String In Directory.GetDirectories(depot)
                deposerDossier(d, rep)
            Next
            Threading.Thread.Sleep(1000)
        Loop
    End Sub

    ' The folder of a new message under general.rep.
    Private Function dossierMessage(ByVal rep As String, ByVal nom As String) As String
        Return Path.Combine(rep, Now.ToString("yyyyMMddHHmmssfff") & "_" & nom)
    End Function

    Private Sub deposerFichier(ByVal fichier As String, ByVal rep As String)
        Dim texte As String = File.ReadAllText(fichier, Text.Encoding.Default)
        infosPatient(texte, 1)
        Dim patient As Integer = 0
        If table_pat IsNot Nothing Then
            If Not table_pat.EOF Then patient = CInt(table_pat.Fields("identifiant").Value)
            table_pat.Close()
        End If
        aj_emetteur = "LABOFISI"
        aj_ldest = "CABFISI"
        aj_mdest = "FISI"
        aj_nom_patient = nomPatient
        aj_prenom_patient = prenomPatient
        aj_secu_patient = nirPatientHPRIM
        aj_dnaiss_patient = dateNaissPatient
        aj_numero_historique = 0
        repertoiretemp = dossierMessage(rep, Path.GetFileNameWithoutExtension(fichier)) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(repertoiretemp)
        Dim statut As String = ""
        If TraitementPieceJointeHPRIM(fichier, integ_bd, KermedDb, False, 0, "Résultats " & laboHPRIM, "", "", "application/x-hprimnet", "", True, statut, 0, 0, False) Then
            Dim rs As DAO.Recordset = KermedDb.OpenRecordset("select * from historique order by numero desc", DAO.RecordsetTypeEnum.dbOpenDynaset)
            rs.Edit()
            If patient > 0 Then
                rs.Fields("patient").Value = patient
                rs.Fields("statut").Value = ""
            End If
            rs.Fields("criticite").Value = criticite(texte)
            rs.Update()
            rs.Close()
            File.Delete(fichier)
        End If
    End Sub

    ' 2 when a result is flagged HH or LL, 1 when H or L, else 0 (the flag follows the normal range on a RES line).
    Private Function criticite(ByVal texte As String) As Byte
        Dim c As Byte = 0
        For Each ligne As String In texte.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim champs() As String = ligne.Trim().Split("|"c)
            If champs(0).ToUpper() <> "RES" OrElse champs.Length < 9 Then Continue For
            Select Case champs(8).Trim().ToUpper()
                Case "HH", "LL" : c = 2
                Case "H", "L" : c = Math.Max(c, CByte(1))
            End Select
        Next
        Return c
    End Function

    ' A message folder: entete.txt (the doctor, the sender, the subject with the patient, ...) and its attachments.
    Private Sub deposerDossier(ByVal dossier As String, ByVal rep As String)
        If Not File.Exists(Path.Combine(dossier, "entete.txt")) Then Exit Sub
        Dim entete() As String = File.ReadAllText(Path.Combine(dossier, "entete.txt"), Text.Encoding.Default).Replace(vbCr, "").Split(vbLf)
        If entete.Length < 3 Then Exit Sub
        Dim cible As String = dossierMessage(rep, Path.GetFileName(dossier))
        Directory.Move(dossier, cible)
        Dim patient As New INDIVIDU_INS
        Try
            patient = OutilsCDA.getInformationsPatient(entete)
        Catch ex As Exception
            ' a header that names no patient: the row goes without one
        End Try
        Dim rs As DAO.Recordset = KermedDb.OpenRecordset("select * from historique", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("date").Value = Today
        rs.Fields("heure").Value = TimeOfDay
        rs.Fields("emetteur").Value = entete(1)
        rs.Fields("ldest").Value = "CABFISI"
        rs.Fields("mdest").Value = "FISI"
        rs.Fields("baseixranix").Value = medbase
        rs.Fields("dataixranix").Value = medrep
        rs.Fields("fichier").Value = cible
        rs.Fields("nompatient").Value = patient.nom_naissance
        rs.Fields("prenompatient").Value = patient.prenom
        rs.Fields("dnaisspatient").Value = patient.DateNaissance
        rs.Fields("type").Value = "Message"
        rs.Fields("sujetmessage").Value = Left(entete(2), 100)
        rs.Fields("contenttype").Value = If(entete(2).Contains("HNET.1/MSG"), "application/x-hprimnet", "multipart/mixed")
        rs.Fields("statut").Value = ""
        rs.Fields("patient").Value = 0
        rs.Fields("dansfm").Value = False
        rs.Fields("etat").Value = 1
        rs.Fields("lu").Value = False
        rs.Fields("criticite").Value = 0
        rs.Update()
        rs.Close()
    End Sub

End Module
