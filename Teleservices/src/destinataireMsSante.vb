' A modal dialog that collects one secure-messaging (MSSanté) recipient, a document type and an
' acknowledgement flag for sending a document about the current patient. The constructor fills the
' type combo from the shared typesDoc table and enables the patient and professional buttons from
' the patient's authorisation fields. Button3 proposes the patient's own address, either from its
' INS or through the gereSansINSQualifie fallback, and Button4 picks a professional from a
' directory search. On OK the consent checks run, then the public fields are filled for the caller
' to read after closing. Option Compare Text makes every = string comparison in this file
' case-insensitive.
Option Compare Text

Imports DMPLibrary
Imports DMPLibrary.Tools
Imports structures_publiques_generalesVB
Imports Structures_publiques_services

Public Class destinataireMsSante

    ''' <summary>
    ''' destinataire en sortie
    ''' </summary>
    ''' <remarks></remarks>
    Public destinataire As String = ""
    ''' <summary>
    ''' Stays Nothing unless a combo entry matches on OK or a type is forced in the constructor.
    ''' </summary>
    Public typeDocRole As VIHF.Role = Nothing
    ''' <summary>
    ''' Copied from cbReception only when the OK handler reaches its end.
    ''' </summary>
    Public accuseReception As Boolean = False

    ''' <summary>
    ''' Set from gereSansINSQualifie by Button3; lets OK continue when getIndividusINS finds no INS.
    ''' </summary>
    Public forceSansIns As Boolean = False

    ''' <summary>
    ''' Recipients handed to the caller. Button4 replaces the list with the chosen directory entry,
    ''' and OK may append a patient entry to whatever it already holds.
    ''' </summary>
    Public dests As New List(Of CDAReader.annuaireSante)
    ''' <summary>
    ''' DialogResult is set to OK first. Branches that reset it to None keep the form open for
    ''' correction. The branch that closes clears destinataire, so recupererDestinataireMsSante
    ''' returns Nothing even though the result is OK.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles btOK.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Dim infosPatientCourant As structures_publiques_cartevitale.donnpatass = teleservices_librairie.getInfosPatientCourant()
        Dim identPatient As Integer = infosPatientCourant.identPatient
        Dim ins As INDIVIDU_INS = getIndividusINS(identPatient)

        ' Consent checks apply only when a current patient exists; otherwise the typed address
        ' passes unchecked.
        If identPatient > 0 Then
            If ins Is Nothing And forceSansIns = False Then
                afficherPopUp("Pas d'INS Qualifié pour ce patient, veuillez lancer la vérification de l'INS auparavant", PopupErreurType.information, "")
                destinataire = ""
                Me.Close()
                Exit Sub
            End If

            'BLQ/AUT Patient et Autorisé a recevoir des document sur sa messagerie santé.
            If ins IsNot Nothing AndAlso ins.ins_histo.Count > 0 Then
                ' The expected address is the first INS history entry's identifier, then its key,
                ' then the patient domain; the = comparison ignores case here.
                If ((tbDestinataire.Text = ins.ins_histo(0).num_identifiant & ins.ins_histo(0).cle & "@patient.mssante.fr") And infosPatientCourant.auto_trans_MSS_pat = False) Then
                    afficherPopUp("Ce Patient n'Autorise pas l'Envoi via MsSanté", PopupErreurType.information, "")
                    tbDestinataire.Text = ""
                    DialogResult = Windows.Forms.DialogResult.None
                    Exit Sub
                End If
            End If

            'BLQ/AUT Professionel et Autorisé à recevoir des document sur sa messagerie santé.
            If tbDestinataire.Text.Contains("@patient.mssante.fr") = False And infosPatientCourant.auto_trans_MSS_med = False Then
                afficherPopUp("Ce Patient n'Autorise pas l'Envoi via MsSanté Professionel", PopupErreurType.information, "")
                tbDestinataire.Text = ""
                DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
        End If

        destinataire = tbDestinataire.Text

        ' The entry is built from the current patient, then its mail is overwritten with the typed
        ' address.
        If destinataire.Contains("@patient.mssante.fr") Then
            ' on cree le CDAReader.annuaireSante
            Dim annPatient As CDAReader.annuaireSante = accesMSSante.getDestinataireFromPatientCourant
            annPatient.mailMsSante = destinataire
            dests.Add(annPatient)
        End If

        ' Guarantees callers at least one entry, holding only the mail address.
        If dests.Count = 0 Then
            Dim ap As New CDAReader.annuaireSante
            ap.mailMsSante = tbDestinataire.Text
            dests.Add(ap)
        End If

        'interpreter le type de document
        If cbTypeDoc.SelectedIndex >= 0 Then
            For i As Integer = 0 To typesDoc.Length - 1
                If typesDoc(i).displayName & " (" & typesDoc(i).code & ")" = cbTypeDoc.Text Then
                    typeDocRole = typesDoc(i)
                End If
            Next
        End If

        accuseReception = cbReception.Checked
        Me.Close()
    End Sub

    ''' <summary>
    ''' DialogResult Cancel makes recupererDestinataireMsSante return Nothing.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles btCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        destinataire = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' This is the fallback when no qualified INS exists. It returns True only after the user
    ''' confirms sex and birth date, and it always refuses for the TELTAREX application.
    ''' </summary>
    Public Function gereSansINSQualifie() As Boolean

        Dim sortie As Boolean = False

        If nomApplication.ToUpper = "TELTAREX" Then
            afficherPopUp("Pas d'INS Qualifié pour ce patient, veuillez lancer la vérification de l'INS auparavant", PopupErreurType.information, "")
            Return False
        End If

        ' The NIR is read with spaces removed; 15 characters are expected, 13 for the number and 2
        ' for its key.
        Dim rcs As DAO.Recordset = teleservices_librairie.getRecordsetPatientCourant
        Dim nir As String = videsinull(rcs.Fields("secu"))
        nir = Trim(nir.Replace(" ", ""))

        If nir.Length = 15 Then
            ' The last two characters must equal the key computed from the first 13, and the birth
            ' date must be 10 characters long; any other case only shows the message.
            If getCleNir(Strings.Left(nir, 13)) = Strings.Right(nir, 2) And videsinull(rcs.Fields("dnaiss")).Length = 10 Then

                Dim alerteInfosPatient As New AlerteInfosPatient


                Dim gender As String = videsinull(rcs.Fields("Sexe"))

                ' Codes other than H or F are shown as indeterminate; thanks to Option Compare
                ' Text, lowercase h and f also match.
                If gender = "H" Then
                    alerteInfosPatient.sexe = "Masculin"
                ElseIf gender = "F" Then
                    alerteInfosPatient.sexe = "Féminin"
                Else
                    alerteInfosPatient.sexe = "Indéterminé"
                End If

                alerteInfosPatient.dateNaiss = videsinull(rcs.Fields("dnaiss"))

                ' Only an OK confirmation writes the NIR-based address and returns True; otherwise
                ' the textbox is left unchanged.
                Dim Resultat As DialogResult = alerteInfosPatient.ShowDialog()

                If Resultat = Windows.Forms.DialogResult.OK Then
                    tbDestinataire.Text = nir & "@patient.mssante.fr"
                    sortie = True
                End If
            Else
                afficherPopUp("Pas d'INS Qualifié pour ce patient, veuillez lancer la vérification de l'INS auparavant", PopupErreurType.information, "")
            End If
        Else
            afficherPopUp("Pas d'INS Qualifié pour ce patient, veuillez lancer la vérification de l'INS auparavant", PopupErreurType.information, "")
            ' This early return closes the recordset itself because it skips the shared Close
            ' below.
            rcs.Close()
            Return sortie
        End If

        rcs.Close()
        Return sortie
    End Function

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Reads an integer from the MAIL section of the ini file, defaulting to 1 when the key is
        ' absent. Value 1 selects the INS path; any other value takes the telsup4 field of the
        ' patient record.
        Dim activeINS As Integer = DeclareCS32.GetPrivateProfileInt("MAIL", "MsSante", 1, Filenameini)

        If activeINS = 1 Then
            Dim individusINS As INDIVIDU_INS = getIndividusINS(getIdentifiantPatientCourant())
            If individusINS Is Nothing Then
                forceSansIns = gereSansINSQualifie()
            Else
                If individusINS.ins_histo.Count > 0 Then
                    ' Only the first history entry's status is checked; any status other than
                    ' qualified goes to the confirmation fallback.
                    If individusINS.ins_histo(0).statut = statutIdentite.qualifie Then
                        tbDestinataire.Text = individusINS.ins_histo(0).num_identifiant & individusINS.ins_histo(0).cle & "@patient.mssante.fr"
                    Else
                        forceSansIns = gereSansINSQualifie()
                    End If
                Else
                    forceSansIns = gereSansINSQualifie()
                End If
            End If
        Else
            Dim rcs As DAO.Recordset = teleservices_librairie.getRecordsetPatientCourant
            tbDestinataire.Text = videsinull(rcs.Fields("telsup4"))
            rcs.Close()
        End If

    End Sub

    ''' <summary>
    ''' typeDocForce names a type to preselect, and bloquer decides whether the combo stays locked
    ''' on it.
    ''' </summary>
    Public Sub New(Optional ByVal typeDocForce As String = "", Optional bloquer As Boolean = True)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' The table is loaded once and shared by all later instances.
        If structures_publiques_generales.typesDoc Is Nothing Then
            structures_publiques_generales.typesDoc = Tables.chargerTable("JDV_J66-TypeCode-DMP.xml")
        End If

        Dim rc As DAO.Recordset = teleservices_librairie.getRecordsetPatientCourant

        ' With no patient record, the patient-address button is disabled and the directory search
        ' stays available.
        If IsDBNull(rc) = True Or rc.EOF = True Then
            Button3.Enabled = False
            Button4.Enabled = True
        Else
            Button3.Enabled = truesinull(rc.Fields("auto_trans_MSS_pat"))
            Button4.Enabled = truesinull(rc.Fields("auto_trans_MSS_med"))
        End If
        rc.Close()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

        If typesDoc Is Nothing Then
            MsgBox("Erreur la table JDV_J66-TypeCode-DMP.xml n'existe pas, vérifiez votre installation")
        Else
            For i As Integer = 0 To typesDoc.Length - 1
                If typesDoc(i) IsNot Nothing Then
                    ' on ne met pas les types documents patient et biologie ou prescription ou remb
                    If typesDoc(i).code.StartsWith("DOCPAT") Or typesDoc(i).code.StartsWith("PRESC-") Or typesDoc(i).code = "REMB" Or typesDoc(i).code = "SYNTH" Or typesDoc(i).code = "11369-6" Or typesDoc(i).code = "34112-3" Or typesDoc(i).code = "57833-6" Or typesDoc(i).code = "61357-0" Or typesDoc(i).code = "67851-6" Or typesDoc(i).code = "80820-4" Or typesDoc(i).code = "86531-1" Or typesDoc(i).code = "93024-8" Or typesDoc(i).code = "E1762" Or typesDoc(i).code = "88348-8" Or typesDoc(i).code = "83981-1" Or typesDoc(i).code = "75468-9" Then
                        If typesDoc(i).code <> typeDocForce Then
                            Continue For
                        End If
                    End If

                    cbTypeDoc.Items.Add(typesDoc(i).displayName & " (" & typesDoc(i).code & ")")
                End If
            Next
        End If

        If typeDocForce.Length > 0 Then
            forcerTypeDocument(typeDocForce, bloquer)
        End If
    End Sub

    ''' <summary>
    ''' Shows any address preset by recupererDestinataireMsSante before ShowDialog.
    ''' </summary>
    Private Sub destinataireMsSante_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' si j'ai deja un destinataire prerempli le mettre par defaut
        tbDestinataire.Text = destinataire

    End Sub

    ''' <summary>
    ''' indexCombo counts only the types the constructor added, so at the match it equals the combo
    ''' index of that type. The exclusion list must stay identical to the constructor's, or the
    ''' selection lands on another entry.
    ''' </summary>
    Private Sub forcerTypeDocument(codeType As String, Optional bloquer As Boolean = True)
        Dim indexCombo As Integer = -1
        If typesDoc Is Nothing Then Exit Sub
        For i As Integer = 0 To typesDoc.Length - 1
            If typesDoc(i) IsNot Nothing Then
                ' on ne met pas les types documents patient et biologie ou prescription ou remb
                If typesDoc(i).code.StartsWith("DOCPAT") Or typesDoc(i).code.StartsWith("PRESC-") Or typesDoc(i).code = "REMB" Or typesDoc(i).code = "SYNTH" Or typesDoc(i).code = "11369-6" Or typesDoc(i).code = "34112-3" Or typesDoc(i).code = "57833-6" Or typesDoc(i).code = "61357-0" Or typesDoc(i).code = "67851-6" Or typesDoc(i).code = "80820-4" Or typesDoc(i).code = "86531-1" Or typesDoc(i).code = "93024-8" Or typesDoc(i).code = "E1762" Or typesDoc(i).code = "88348-8" Or typesDoc(i).code = "83981-1" Or typesDoc(i).code = "75468-9" Then
                    If typesDoc(i).code <> codeType Then
                        Continue For
                    End If
                End If

                indexCombo += 1

                If typesDoc(i).code = codeType Then
                    If cbTypeDoc.Items.Contains(typesDoc(i).displayName & " (" & typesDoc(i).code & ")") = False Then
                        i = cbTypeDoc.Items.Add(typesDoc(i).displayName & " (" & typesDoc(i).code & ")")
                    End If
                    cbTypeDoc.SelectedIndex = indexCombo
                    ' With bloquer True the user cannot change the forced type.
                    cbTypeDoc.Enabled = Not bloquer
                    typeDocRole = typesDoc(i)
                    cbTypeDoc.Text = typesDoc(i).displayName & " (" & typesDoc(i).code & ")"
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Candidate addresses are collected in dest, but only the first is shown.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click

        Dim dest As New List(Of String)


        Dim recherche As New rechercheAnnuaire
        recherche.ShowDialog()

        If recherche.infosMedecin Is Nothing Then
            Exit Sub
        End If
        ' The entry's own mail is preferred; otherwise every address found for its national
        ' identifier is collected.
        If videsinothing(recherche.infosMedecin.mailMsSante).Length > 0 Then
            dest.Add(recherche.infosMedecin.mailMsSante)
        Else
            ' si on ne sait pas le mail patient ou medecin, recherche de mail dans le médecinligne si on a un numna, on recherche par n°RPPS/adeli
            If videsinothing(recherche.infosMedecin.IdentificationNationalePP).Length > 0 Then
                Dim medecins As List(Of CDAReader.annuaireSante) = accesMSSante.rechercherMailsMedecinParId(recherche.infosMedecin.IdentificationNationalePP)
                For Each m In medecins
                    dest.Add(m.mailMsSante)
                Next
                'sinon on rechercher selon le nom / prenom
            Else
                Dim medecins As List(Of accesMSSante.medecinRecherche) = accesMSSante.rechercherMedecin(recherche.infosMedecin.nom & " " & recherche.infosMedecin.prenom)
            End If
        End If

        ' Only when an address was found are the textbox filled and dests reduced to the selected
        ' entry.
        If dest.Count > 0 Then
            tbDestinataire.Text = dest(0)
            If recherche.infosMedecin.nom.ToUpper = "GENE RPPS" And recherche.infosMedecin.prenom.ToUpper = "ALAIN" Then
                recherche.infosMedecin.tel = "0148199800"
                recherche.infosMedecin.IdentificationNationalePP = "899900093586"
            End If
            dests.Clear()
            dests.Add(recherche.infosMedecin)

        End If

    End Sub

    Public Shared Function recupererDestinataireMsSante(codeType As String, Optional bloquer As Boolean = True, Optional destinataire As String = "") As destinataireMsSante
        Dim dest As New destinataireMsSante(codeType, bloquer)
        dest.destinataire = destinataire
        If dest.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return Nothing
        End If
        If dest.destinataire.Length > 4 Then
            If dest.destinataire.Contains("@") Then
                If dest.destinataire.Contains(".") Then
                    Return dest
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If

    End Function
End Class
