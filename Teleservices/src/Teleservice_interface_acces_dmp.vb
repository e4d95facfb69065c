' Keeps each patient's identity (INS) history in the StatutIns table of the shared DMP database
' and mirrors it in INSservice.ins_assure and INSservice.ins_verif. Every query orders rows newest
' first by DateVerif. rafraichirIndividusINSDeRecordset turns those rows into an INDIVIDU_INS
' whose ins_histo(0) holds the latest status, and the status getters and enregistrePatientINS rely
' on that order. setIndividuINS records new traits with status inconnu, and enregistrePatientINS
' then writes a checked row as fournie or qualifiee. Option Compare Text makes each string "=" in
' this class case-insensitive, and members with empty bodies return their type's default unless
' overridden.
Option Compare Text

Imports System.Runtime.InteropServices.ComTypes
Imports System.Security.Cryptography.X509Certificates
Imports spire.doc

Public MustInherit Class Teleservice_interface_acces_dmp
    ''' <summary>
    ''' With an empty body this returns Nothing unless a derived class overrides it.
    ''' </summary>
    Public Overridable Function getDMPParameter(parameter As String) As String

    End Function

    Public Overridable Sub setDMPParameter(parameter As String, value As String)

    End Sub



    ''' <summary>
    ''' Appends a verified identity row for idPatient. If nothing important changed and the latest
    ''' row is already qualifiee, it writes nothing. It fills ins_assure from the stored history
    ''' when it is missing or has no birth name. retourService = True keeps an empty TypeValidation
    ''' instead of reusing the stored one. A patient with no history gets no row. Any exception is
    ''' shown in a message box, not rethrown.
    ''' </summary>
    Public Sub enregistrePatientINS(ByVal idPatient As String, ByVal retourService As Boolean)
        Dim statutInsAnterieur As Structures_publiques_services.statutIdentite = Structures_publiques_services.statutIdentite.inconnu
        Dim nouveauStatut As Structures_publiques_services.statutIdentite

        ' getIndividusINS reloads from the database, so this is the state before the write and is
        ' later compared with the reloaded state for the change log.
        Dim insPatientINS As Structures_publiques_services.INDIVIDU_INS = getIndividusINS(idPatient)

        Try
            If IsNothing(INSservice.ins_assure) Then INSservice.ins_assure = insPatientINS
            If IsNothing(INSservice.ins_assure.nom_naissance) Then
                INSservice.ins_assure.nom_naissance = insPatientINS.nom_naissance
                INSservice.ins_assure.sexe = insPatientINS.sexe
                INSservice.ins_assure.prenoms = insPatientINS.prenoms
                INSservice.ins_assure.DateNaissance = insPatientINS.DateNaissance
                INSservice.ins_assure.nom_utilise = insPatientINS.nom_utilise
                INSservice.ins_assure.prenom = insPatientINS.prenom
                INSservice.ins_assure.LieuNaissance = insPatientINS.LieuNaissance
                INSservice.ins_assure.NirIndividu = insPatientINS.NirIndividu
                INSservice.ins_assure.TypeValidation = insPatientINS.TypeValidation
                INSservice.ins_assure.ins_histo = insPatientINS.ins_histo
            End If

            ' ins_histo is newest first, so index 0 is the most recent recorded status.
            If insPatientINS.ins_histo.Count > 0 Then
                statutInsAnterieur = insPatientINS.ins_histo(0).statut

                ' On teste si aucune info importante n'a changé
                If insPatientINS.Equals(INSservice.ins_assure) And statutInsAnterieur = Structures_publiques_services.statutIdentite.qualifiee Then
                    Return
                Else
                    ' Any other case clears the earlier verification before the new row is added.
                    retirerVerifINS(idPatient)
                End If
            End If
            ' Si on retire le statut qualifié, il faut reinitialiser les données de vérif
            INSservice.ins_assure.TypeValidation = fonctionsCommunes.videsinothing(INSservice.ins_assure.TypeValidation)
            ' Example: ins_assure.TypeValidation is Nothing and retourService is False, so it is
            ' first made empty, then replaced by the stored TypeValidation.
            If INSservice.ins_assure.TypeValidation.Length = 0 And Not retourService Then INSservice.ins_assure.TypeValidation = fonctionsCommunes.videsinothing(insPatientINS.TypeValidation)

            If INSservice.ins_assure Is Nothing Then
                Return
            End If

            If INSservice.ins_assure.ins_histo.Count = 0 Then
                Return
            End If
            Dim insDb As DAO.Recordset = structures_publiques_dmp.dbaseDMP.OpenRecordset("select * from StatutIns", , , )

            insDb.AddNew()
            insDb.Fields("idPatient").Value = idPatient
            insDb.Fields("OID").Value = INSservice.ins_assure.ins_histo(0).OID
            ' InsC and NirIndividu both hold the identifier followed by its key, taken from the
            ' newest history entry.
            insDb.Fields("InsC").Value = INSservice.ins_assure.ins_histo(0).num_identifiant & INSservice.ins_assure.ins_histo(0).cle
            insDb.Fields("Nom").Value = INSservice.ins_assure.nom_naissance
            insDb.Fields("Prenoms").Value = INSservice.ins_assure.prenoms
            insDb.Fields("LieuNaissance").Value = INSservice.ins_assure.LieuNaissance
            insDb.Fields("DateVerif").Value = Date.Now
            insDb.Fields("Sexe").Value = INSservice.ins_assure.sexe
            insDb.Fields("NirIndividu").Value = INSservice.ins_assure.ins_histo(0).num_identifiant & INSservice.ins_assure.ins_histo(0).cle
            insDb.Fields("TypeValidation").Value = INSservice.ins_assure.TypeValidation
            ' The document level comes from the TypeValidation text and sets the qualification
            ' threshold used below.
            Dim niveauDoc As Short = Form_INS_CHOIX.getNiveauDocStr(fonctionsCommunes.videsinothing(INSservice.ins_assure.TypeValidation))
            ' Qualified when the document level is 3 or more and INSAutoValid in the ini file's
            ' general section is not 0 (it counts as 1 when absent), or when the previous status
            ' was certifiee. Example: level 2 with a previous status of fournie gives fournie.
            If (niveauDoc >= 3 And DeclareCS32.GetPrivateProfileInt("general", "INSAutoValid", 1, structures_publiques_generales.tcecini) <> 0) Or statutInsAnterieur = Structures_publiques_services.statutIdentite.certifiee Then
                ' test validé avec le certificat
                nouveauStatut = Structures_publiques_services.statutIdentite.qualifiee
            Else
                ' test pas validé avec le certificat
                nouveauStatut = Structures_publiques_services.statutIdentite.fournie
            End If
            insDb.Fields("StatutIns").Value = nouveauStatut
            insDb.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            insDb.Close()

            ' Moving from VIDE_CERTIFIEE to fournie or qualifiee revalidates the documents already
            ' received for this patient.
            If statutInsAnterieur = Structures_publiques_services.statutIdentite.VIDE_CERTIFIEE And ((nouveauStatut = Structures_publiques_services.statutIdentite.fournie) Or nouveauStatut = Structures_publiques_services.statutIdentite.qualifiee) Then
                ' si le statut vient de passer qualifié il faut mettre a jour les statut de documents a recevoir
                structures_publiques_generalesVB.teleservices_dossier_patient.validerDocumentsRecusPatient(idPatient)
            End If
            ' Reloads so that the log compares the history before and after this row.
            Dim nouvelINS As Structures_publiques_services.INDIVIDU_INS = rafraichirIndividusINS(idPatient)
            mOutils.logChangementStatut(insPatientINS, nouvelINS, idPatient)

        Catch e As Exception
            MsgBox(e.Message + vbNewLine + e.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every StatutIns row of the patient. Str puts a leading space before positive
    ''' numbers, and Trim removes it so the SQL reads idPatient=12.
    ''' </summary>
    Public Sub supprimePatientINS(numPatient As String)
        Dim requete As String = "select * from StatutIns where idPatient=" & Trim(Str(numPatient))
        Dim insDb As DAO.Recordset = structures_publiques_dmp.dbaseDMP.OpenRecordset(requete, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Do While insDb.EOF = False
            insDb.Delete()
            insDb.MoveNext()
        Loop
        insDb.Close()
    End Sub

    ''' <summary>
    ''' Records the identity traits in insInfos (NIR, birth name, first names, birthplace, sex) as
    ''' an inconnu row. The newest row decides how. With no row, a new one is added. An inconnu
    ''' newest row is overwritten in place. Any other newest row gets a new row added, unless all
    ''' five traits match it. An empty idPatient does nothing, and exceptions are swallowed.
    ''' </summary>
    Public Sub setIndividuINS(idPatient As String, insInfos As Structures_publiques_services.INDIVIDU_INS)
        If idPatient.Length = 0 Then Exit Sub
        Try
            Dim requete As String = "select * from StatutIns where idPatient=" & Trim(Str(idPatient)) & " ORDER BY DateVerif DESC"
            Dim insDb As DAO.Recordset = structures_publiques_dmp.dbaseDMP.OpenRecordset(requete, DAO.RecordsetTypeEnum.dbOpenDynaset)


            If insDb.EOF Then
                insDb.AddNew()
            Else
                ' Overwriting a pending inconnu row keeps at most one unverified entry at the head
                ' of the history.
                If insDb.Fields("StatutIns").Value = Structures_publiques_services.statutIdentite.inconnu Then
                    insDb.Edit()
                Else
                    ' Si la plus récente identité est identique, et le statut sont identiques, on n'ajoute pas de nouvelle donnée
                    If videsinull(insDb.Fields("Nirindividu")) = insInfos.NirIndividu And videsinull(insDb.Fields("Nom")) = insInfos.nom_naissance And
                   videsinull(insDb.Fields("Prenoms")) = insInfos.prenoms And videsinull(insDb.Fields("LieuNaissance")) = insInfos.LieuNaissance And
                   videsinull(insDb.Fields("Sexe")) = insInfos.sexe Then
                        insDb.Close()
                        Exit Sub

                    End If
                    insDb.AddNew()
                End If
            End If
            insDb.Fields("idpatient").Value = idPatient
            ' Each row written here stays inconnu, so rafraichirIndividusINSDeRecordset blanks its
            ' NIR until a verified row follows.
            insDb.Fields("statutins").Value = Structures_publiques_services.statutIdentite.inconnu
            insDb.Fields("Nirindividu").Value = insInfos.NirIndividu
            insDb.Fields("Nom").Value = insInfos.nom_naissance
            insDb.Fields("Prenoms").Value = insInfos.prenoms
            insDb.Fields("LieuNaissance").Value = insInfos.LieuNaissance
            insDb.Fields("Sexe").Value = insInfos.sexe
            insDb.Fields("DateVerif").Value = Date.Now
            insDb.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            insDb.Close()
            ' Called only for its reload; the returned individual is discarded.
            rafraichirIndividusINS(idPatient)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Loads the newest row whose status is 1, 4 or -4 into INSservice.ins_verif so it can be
    ''' checked again. Null Nom, Prenoms or Sexe leave the existing ins_verif values unchanged, and
    ''' an empty birthplace becomes Nothing. Errors, such as a null InsC, are swallowed, so the
    ''' fields copied before the error remain set.
    ''' </summary>
    Public Overridable Sub initVerifPatientINS(numPatient As String)
        Dim requete As String = "select * from StatutIns where (StatutINS=1 or StatutINS=4 or StatutINS=-4) AND idPatient=" & Trim(Str(numPatient) + " ORDER BY DateVerif DESC")
        Try
            Dim insDb As DAO.Recordset = structures_publiques_dmp.dbaseDMP.OpenRecordset(requete, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If insDb.EOF = False And insDb.BOF = False Then
                Dim tmpNirIndividu As String
                tmpNirIndividu = remplaceChaineSiNull(insDb.Fields("Nom"), Nothing)
                If tmpNirIndividu IsNot Nothing Then INSservice.ins_verif.TraitsIdentiteIndividu.NomNaissance = tmpNirIndividu
                tmpNirIndividu = remplaceChaineSiNull(insDb.Fields("Prenoms"), Nothing)
                If tmpNirIndividu IsNot Nothing Then INSservice.ins_verif.TraitsIdentiteIndividu.ListePrenom = tmpNirIndividu
                INSservice.ins_verif.TraitsIdentiteIndividu.LieuNaissance = videsinull(insDb.Fields("LieuNaissance"))
                If INSservice.ins_verif.TraitsIdentiteIndividu.LieuNaissance.Length = 0 Then INSservice.ins_verif.TraitsIdentiteIndividu.LieuNaissance = Nothing
                tmpNirIndividu = remplaceChaineSiNull(insDb.Fields("Sexe"), Nothing)
                If tmpNirIndividu IsNot Nothing Then INSservice.ins_verif.TraitsIdentiteIndividu.Sexe = tmpNirIndividu
                tmpNirIndividu = CType(insDb.Fields("InsC").Value, String)
                ' InsC is split into the identifier and its key. Example: with a 15-character
                ' value, the first 13 characters become NumIdentifiant and the last 2 become Cle.
                Dim tmpNumId As String = tmpNirIndividu.Substring(0, tmpNirIndividu.Length - 2)
                Dim tmpCle As String = tmpNirIndividu.Substring(13)
                INSservice.ins_verif.INSFourni.IdIndividu.NumIdentifiant = tmpNumId
                INSservice.ins_verif.INSFourni.IdIndividu.Cle = tmpCle
                INSservice.ins_verif.INSFourni.OID = CType(insDb.Fields("OID").Value, String)
            End If
            insDb.Close()
        Catch ex As Exception

        End Try
    End Sub


    Public Overridable Function getDateVerifINS(idPatient As String) As Date

    End Function


    Public Overridable Function retirerVerifINS(idPatient As String) As Boolean

    End Function


    Public Overridable Function getSavoirFaire(certificat As X509Certificate2) As String

    End Function

    ''' <summary>
    ''' Returns the newest row's status and TypeValidation. TypeValidation is forced to empty when
    ''' that status is inconnu. With no database or on an error it returns (inconnu, ""). With no
    ''' row it returns the enum's zero value and "".
    ''' </summary>
    Public Overridable Function getStatutIdentite(idPatient As String) As Tuple(Of Structures_publiques_services.statutIdentite, String)
        Dim requete As String

        If structures_publiques_dmp.dbaseDMP Is Nothing Then
            Return New Tuple(Of Structures_publiques_services.statutIdentite, String)(Structures_publiques_services.statutIdentite.inconnu, "")
        End If
        requete = "select StatutIns,TypeValidation from StatutIns where idPatient=" & Trim(Str(idPatient)) & " ORDER BY DateVerif DESC"
        Try

            Dim insDb As DAO.Recordset = structures_publiques_dmp.dbaseDMP.OpenRecordset(requete, DAO.RecordsetTypeEnum.dbOpenDynaset)

            Dim typeValidationStr As String = ""
            Dim statutInsAnterieur As Structures_publiques_services.statutIdentite
            If insDb.EOF = False And insDb.BOF = False Then
                statutInsAnterieur = insDb.Fields("StatutIns").Value
                typeValidationStr = videsinull(insDb.Fields("TypeValidation"))
                If statutInsAnterieur = Structures_publiques_services.statutIdentite.inconnu Then
                    typeValidationStr = ""
                End If
            End If
            insDb.Close()
            Return New Tuple(Of Structures_publiques_services.statutIdentite, String)(statutInsAnterieur, typeValidationStr)
        Catch ex As Exception
            Return New Tuple(Of Structures_publiques_services.statutIdentite, String)(Structures_publiques_services.statutIdentite.inconnu, "")
        End Try
    End Function


    Public Overridable Function setStatutIdentite(statut As Structures_publiques_services.statutIdentite, idPatient As String, Optional typeDoc As String = Nothing) As Boolean

    End Function


    ''' <summary>
    ''' Writes erreur into ErreurINS of the newest row only. The Finally block closes the recordset
    ''' even when Edit or Update fails.
    ''' </summary>
    Public Overridable Sub setErreurIdentitePatient(idPatient As String, erreur As String, erreurDeVerification As Boolean)
        Dim requete As String = "select * from StatutIns where idPatient=" & Trim(Str(idPatient)) & " ORDER BY DateVerif DESC"
        Dim insDb As DAO.Recordset = Nothing
        Try
            insDb = structures_publiques_dmp.dbaseDMP.OpenRecordset(requete, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If insDb.EOF = False And insDb.BOF = False Then
                insDb.Edit()
                insDb.Fields("ErreurINS").Value = erreur
                insDb.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            End If
        Catch ex As Exception

        Finally
            If insDb IsNot Nothing Then insDb.Close()
        End Try
    End Sub


    Public Overridable Sub ajouterDocumentMsSante(dtLocal As Date,
                                         idTableDocument As String, idDocumentDansTable As String, destinataire As String, objet As String)

    End Sub


    Public Overridable Function estInsQualifiePourPatientADate(idPatient As Integer, dateRef As Date) As Boolean

    End Function

    Public Overridable Function getLibelleEtatMsSante(etat As Integer) As String

    End Function

    Public Overridable Function getLibelleEtat(etatDmp As Integer) As String
        ' pour le DMP
    End Function

    ''' <summary>
    ''' Looks rows up by NirIndividu instead of patient, so the history may span every patient
    ''' sharing that NIR. It returns an empty individual with an empty history when the database is
    ''' missing or the query fails.
    ''' </summary>
    Public Overridable Function getIndividusINSDeINS(insPatient As String) As Structures_publiques_services.INDIVIDU_INS
        Dim mytable As Structures_publiques_services.INDIVIDU_INS = New Structures_publiques_services.INDIVIDU_INS()
        mytable.ins_histo = New List(Of Structures_publiques_services.INS)()

        If structures_publiques_dmp.dbaseDMP Is Nothing Then
            Return mytable
        End If
        Try

            Dim requete As String = "select * from StatutIns where NIRINDIVIDU='" & Trim(insPatient) & "' ORDER BY DateVerif DESC"
            Dim insDb As DAO.Recordset = structures_publiques_dmp.dbaseDMP.OpenRecordset(requete, DAO.RecordsetTypeEnum.dbOpenDynaset)

            mytable = rafraichirIndividusINSDeRecordset(insDb)
            insDb.Close()

        Catch ex As Exception

        End Try
        Return mytable
    End Function

    Public Overridable Function getIndividusINS(idPatient As String) As Structures_publiques_services.INDIVIDU_INS
        Return rafraichirIndividusINS(idPatient)
    End Function

    ''' <summary>
    ''' Expects rows newest first. Name, prénoms, sex and birthplace come from the first row with a
    ''' non-empty Nom. TypeValidation comes from the very first row, and NirIndividu comes from the
    ''' first history entry. The recordset is passed ByRef and left at EOF. On an error, the partly
    ''' filled individual is returned.
    ''' </summary>
    Private Function rafraichirIndividusINSDeRecordset(ByRef mydyna1 As DAO.Recordset) As Structures_publiques_services.INDIVIDU_INS
        ' Recherche du plus récent individu associé
        Dim tmp As Structures_publiques_services.INDIVIDU_INS = New Structures_publiques_services.INDIVIDU_INS()
        tmp.ins_histo = New List(Of Structures_publiques_services.INS)()
        tmp.nom_naissance = ""

        Try
            If Not mydyna1.EOF Then
                tmp.TypeValidation = videsinull(mydyna1.Fields("TypeValidation"))
            End If
            Do While Not mydyna1.EOF
                Dim ins_test As Structures_publiques_services.INS = New Structures_publiques_services.INS()

                Dim tmpNirIndividu As String = videsinull(mydyna1.Fields("NirIndividu"))

                ' Inconnu rows keep their status and date in the history but contribute no
                ' identifier.
                If mydyna1.Fields("StatutINS").Value = Structures_publiques_services.statutIdentite.inconnu Then tmpNirIndividu = ""
                If (videsinull(mydyna1.Fields("Nom"))).Length > 0 And tmp.nom_naissance.Length = 0 Then
                    ' le nom utilisé est le nom disponible le plus récent
                    tmp.prenoms = videsinull(mydyna1.Fields("Prenoms"))
                    tmp.nom_naissance = videsinull(mydyna1.Fields("Nom"))
                    tmp.sexe = videsinull(mydyna1.Fields("Sexe"))
                    tmp.LieuNaissance = videsinull(mydyna1.Fields("LieuNaissance"))
                End If
                ' Example: a 15-character NIR gives a 13-character num_identifiant and a
                ' 2-character cle; shorter values give empty parts.
                If tmpNirIndividu.Length >= 13 Then
                    ins_test.num_identifiant = tmpNirIndividu.Substring(0, tmpNirIndividu.Length - 2)
                    ins_test.cle = tmpNirIndividu.Substring(13)
                Else
                    ins_test.num_identifiant = ""
                    ins_test.cle = ""
                End If
                ins_test.OID = videsinull(mydyna1.Fields("OID"))
                ins_test.statut = mydyna1.Fields("StatutINS").Value
                ins_test.dateVerif = mydyna1.Fields("DateVerif").Value
                ' Contains uses the INS equality, so a repeated entry is added only once.
                If Not tmp.ins_histo.Contains(ins_test) Then tmp.ins_histo.Add(ins_test)

                ' Set only once, on the first row, so the NIR always reflects the newest row,
                ' which is empty if that row is inconnu.
                If tmp.NirIndividu Is Nothing Then
                    If tmp.ins_histo.Count > 0 Then
                        tmp.NirIndividu = tmp.ins_histo.First.num_identifiant & tmp.ins_histo.First.cle
                    End If
                End If
                mydyna1.MoveNext()
            Loop

            ' Avec eventuellement un statut Inconnu
            Return tmp
        Catch e As Exception
            Return tmp
        End Try

    End Function

    ''' <summary>
    ''' Reloads the whole history of idPatient, newest first. It returns an individual with an empty
    ''' history when the database is missing or the query fails.
    ''' </summary>
    Public Overridable Function rafraichirIndividusINS(idPatient As String) As Structures_publiques_services.INDIVIDU_INS
        ' Recherche du plus récent individu associé
        Dim tmp As Structures_publiques_services.INDIVIDU_INS = New Structures_publiques_services.INDIVIDU_INS()
        tmp.ins_histo = New List(Of Structures_publiques_services.INS)()

        If structures_publiques_dmp.dbaseDMP Is Nothing Then
            Return tmp
        End If
        Try
            Dim insDb As DAO.Recordset

            Dim requete As String = "select * from StatutIns where idPatient=" & Trim(Str(idPatient)) & " ORDER BY DateVerif DESC"
            insDb = structures_publiques_dmp.dbaseDMP.OpenRecordset(requete, DAO.RecordsetTypeEnum.dbOpenDynaset)
            tmp = rafraichirIndividusINSDeRecordset(insDb)

            insDb.Close()
            Return tmp
        Catch ex As Exception

        End Try
        Return tmp
    End Function

    Public Overridable Function getBaseDirectory() As String

    End Function

End Class
