Option Strict Off
Option Explicit On
Imports Teleservices.structures_publiques_cartevitale

''' <summary>
''' The Vitale card read from the File menu (Lire la carte Vitale): the card in the reader through the
''' library's routines (Fisisv32, Vitale_function), the beneficiary chosen when the card holds several,
''' found in the records by NIR and birth date or put into a new record, then shown in the patient screen.
''' </summary>
Module S_Vitale

    Public Sub lireCarteVitale()
        Dim ret As Integer
        Dim ben As Integer
        Try
            Vitale_function.getCards("", "")
            If Not ccmLance Then ccmLance = (Fisisv32.FISISV_InitLIB() = 0)
            ret = Fisisv32.FISISV_LireCarteVITALE(G_resVitale, Format(Today, "yyyyMMdd"), Format(Today, "yyyyMMdd"))
            If ret <> 0 Then
                Fisisv32.TrapSSVError(ret, 1, "Lecture de la carte Vitale")
                Exit Sub
            End If
            chargerconstcommelirevitale()
            Vitale_function.charger_carte_vitale()
            ben = choisirBeneficiaire()
            If ben = 0 Then Exit Sub
            indpat = 0
            Vitale_function.charger_donnees_vitale(ben)
            ' The beneficiary read; the record shown now keeps the card (Form2's load sets vitale_presente from the flag).
            benec = ben
            lecturemanuellevitale = True
            afficherPatient(patientDeLaCarte(ben))
        Catch ex As Exception
            Divers.Log("lireCarteVitale : " & ex.Message)
            MsgBox("Lecture de la carte Vitale impossible : " & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            lecturemanuellevitale = False
        End Try
    End Sub

    ' The beneficiary to read (1 to the number the card holds), asked when there are several; 0 for none.
    Private Function choisirBeneficiaire() As Integer
        Dim nombre As Integer = indbvit - 1
        Dim liste As String = ""
        Dim i As Integer
        If nombre <= 1 Then Return nombre
        For i = 1 To nombre
            liste = liste & i & " : " & VITALE.benef(i).Fields(VITALE_NOM_USUEL) & " " & VITALE.benef(i).Fields(VITALE_PRENOM) & " " & Vitale_function.cvdatejjmmaaaa(VITALE.benef(i).Fields(VITALE_DATE_NAISSANCE)) & vbCrLf
        Next
        i = Val(Teleservices.myInputBox.InputBox("Bénéficiaire à lire :" & vbCrLf & liste, "Carte Vitale", "1"))
        If i < 1 Or i > nombre Then Return 0
        Return i
    End Function

    ' The record of the beneficiary read (PatientVitale(indpat)): the one with his NIR (his own certified
    ' NIR, else the card's) and birth date, or a new one made from the card.
    Private Function patientDeLaCarte(ByVal ben As Integer) As Integer
        Dim p As donnpatass = PatientVitale(indpat)
        Dim nir As String = Trim(VITALE.benef(ben).Fields(VITALE_NIR_CERTIFIE))
        If nir = "" Then nir = Trim(p.numeroimm)
        Dim trouve As donnpatass = Teleservices.structures_publiques_generalesVB.teleservices_librairie.getInfosPatientBaseSelection(nir, p.datenais, VITALE.benef(ben).Fields(VITALE_RANG_GEMELLAIRE))
        If trouve IsNot Nothing Then Return trouve.identPatient

        Dim dnaiss As Date = Date.ParseExact(p.datenais, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
        Dim id As Integer = Teleservices.structures_publiques_generalesVB.teleservices_dossier_patient.CreerPatient(Trim(p.nom), Trim(p.prenom), dnaiss, "", 0, Now, Now, nir)
        ' The sex is the first digit of the beneficiary's own NIR (1 man, 2 woman), as the screen stores it (H, F).
        Dim sexe As String = ""
        If Trim(VITALE.benef(ben).Fields(VITALE_NIR_CERTIFIE)) <> "" Or p.qualite = "00" Then
            If Left(nir, 1) = "1" Then sexe = "H"
            If Left(nir, 1) = "2" Then sexe = "F"
        End If
        ' The card's last address line holds the postcode and the town ("75012 PARIS").
        Dim cpVille As String = Trim(VITALE.benef(ben).Fields(VITALE_ADRESSE5))
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pAdresse Text ( 255 ), pCp Text ( 255 ), pVille Text ( 255 ), pSexe Text ( 255 ), pSecu Text ( 255 ), pCle Text ( 255 ), pId Long; update patient set adresse = pAdresse, CP = pCp, ville = pVille, sexe = pSexe, secuassu = pSecu, clesecuassu = pCle where identifiant = pId")
        qd.Parameters("pAdresse").Value = Trim(p.adresse)
        qd.Parameters("pCp").Value = Left(cpVille, 5)
        qd.Parameters("pVille").Value = Trim(Mid(cpVille, 6))
        qd.Parameters("pSexe").Value = sexe
        qd.Parameters("pSecu").Value = Trim(p.numeroimm)
        qd.Parameters("pCle").Value = Trim(VITALE.assure.Fields(VITALE_CLE_MATRICULE))
        qd.Parameters("pId").Value = id
        qd.Execute()
        Return id
    End Function

    ' Shows the record in the patient screen as the list of the last records opened does.
    Private Sub afficherPatient(ByVal id As Integer)
        If Not is_form_load("Form2", False) Then gereform1("Form2", 0)
        Form2.recherche.Text = ""
        Form2.recherche2.Text = ""
        identgene = CStr(id)
        varchangelist = -1
        identunique = identgene
        Form2.LVVM_loadList("", "")
        griseobjet()
    End Sub

End Module
