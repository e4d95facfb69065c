' Records MSSanté sends and answers the base teleservice's DMP queries, and Option Compare Text
' makes this file's string comparisons case-insensitive. Several overrides only forward to dmp,
' covering INS verification, parameters and identity status. The others read and write the DMP
' database through dbaseDMP with DAO recordsets. ajouterDocumentMsSante keeps one
' Historique_MsSante row per document and recipient: it inserts it with the INS qualification at
' send time, then only bumps its version on later sends. The label functions turn numeric states
' into French display text. rafraichirIndividusINS completes the base INS individual with the
' identity-base birth date.
Option Compare Text
Imports Teleservices

Imports System.IO.Directory
Imports System.IO.Path
Imports Teleservices.structures_publiques_generales
Imports Teleservices.structures_publiques_generales.dossier_patient
Imports Teleservices.structures_publiques_dmp
Imports Teleservices.structures_publiques_services
Public Class interface_teleservices_entree
    Inherits Teleservice_interface_acces_dmp

    Sub New()

    End Sub

    Public Overrides Sub initVerifPatientINS(numPatient As String)
        dmp.initPatientVerifINS(numPatient)
    End Sub
    Public Overrides Function getDMPParameter(parameter As String) As String
        Return dmp.getDMPParameter(parameter)
    End Function
    Public Overrides Sub setDMPParameter(parameter As String, value As String)
        dmp.setDMPParameter(parameter, value)
    End Sub

    Public Overrides Function getDateVerifINS(idPatient As String) As Date
        Return dmp.getDateVerifINS(idPatient)
    End Function
    Public Overrides Function retirerVerifINS(idPatient As String) As Boolean
        Return dmp.retirerVerifINS(idPatient)
    End Function


    Public Overrides Function setStatutIdentite(statut As Structures_publiques_services.statutIdentite, idPatient As String, Optional typeDoc As String = Nothing) As Boolean
        Return dmp.setIdentitePatient(statut, idPatient, typeDoc)
    End Function

    Public Overrides Sub ajouterDocumentMsSante(ByVal dtLocal As Date, ByVal idTableDocument As String, ByVal idDocumentDansTable As String, ByVal destinataire As String, objet As String)
        Dim insQualifie As Boolean
        Dim infosDoc As infosDocument
        If destinataire.Length > 0 Then
            ' Str converts each id to a number and prefixes a space for positives that Trim
            ' removes, so "42" becomes "42", and a non-numeric id throws. Doubling single quotes
            ' keeps the recipient inside its SQL literal.
            rsql = "select * from Historique_MsSante where id_table=" & Trim(Str(idTableDocument)) & " AND index_dans_table=" & Trim(Str(idDocumentDansTable)) & " and destinataire='" & Replace(destinataire, "'", "''") & "'"
        Else
            ' With an empty recipient the lookup ignores destinataire and matches a row for any
            ' recipient.
            rsql = "select * from Historique_MsSante where id_table=" & Trim(Str(idTableDocument)) & " AND index_dans_table=" & Trim(Str(idDocumentDansTable))
        End If

        mydyna1 = Teleservices.structures_publiques_dmp.dbaseDMP.OpenRecordset(rsql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' The test-generation mode always inserts a fresh row instead of versioning the existing
        ' one.
        If mydyna1.EOF Or Structures_publiques_services.modeSansEnvoiPourGenerationDeTest Then

            infosDoc = Teleservices.structures_publiques_generalesVB.teleservices_dossier_patient.getInfosDocument(CInt(idTableDocument), CInt(idDocumentDansTable))
            ' Stays False when no document information is found for the table and index.
            insQualifie = False

            If Not infosDoc Is Nothing Then
                insQualifie = Teleservices.structures_publiques_generalesVB.teleservices_lib_dmp.estInsQualifiePourPatientADate(infosDoc.idPatient, dtLocal)

            End If
            mydyna1.AddNew()
            mydyna1.Fields("id_table").Value = idTableDocument
            mydyna1.Fields("index_dans_table").Value = idDocumentDansTable
            mydyna1.Fields("date_envoi").Value = dtLocal
            mydyna1.Fields("destinataire").Value = destinataire
            mydyna1.Fields("insQualifie").Value = insQualifie
            mydyna1.Fields("objet").Value = objet

            ' The test failure mode records the send as an error so that error displays can be
            ' exercised.
            If Structures_publiques_services.modeEchecPourGenerationDeTest Then
                mydyna1.Fields("etat").Value = etatMsSante.ME_ERREUR
            Else
                mydyna1.Fields("etat").Value = etatMsSante.ME_ENVOYE
            End If
            mydyna1.Fields("version").Value = 1
            mydyna1.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        Else
            ' A resend changes only version and date_envoi, so version 2 becomes 3 while
            ' recipient, objet, etat and insQualifie keep their first values.
            mydyna1.Edit()
            mydyna1.Fields("version").Value = mydyna1.Fields("version").Value + 1
            mydyna1.Fields("date_envoi").Value = dtLocal
            mydyna1.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        End If

        mydyna1.Close()

    End Sub
    ''' <summary>
    ''' Returns the StatutIns value of the last dated row, in N° order, checked no later than
    ''' dateRef, and False when there is none. For example, with rows checked on days 1 (qualifiee),
    ''' 10 (another status) and 20 and dateRef on day 15, day 1 sets True, day 10 sets False, and
    ''' day 20 ends the loop with False. DateDiff counts calendar days, so a check later on
    ''' dateRef's own day still counts.
    ''' </summary>
    Public Overrides Function estInsQualifiePourPatientADate(ByVal idPatient As Integer, ByVal dateRef As Date) As Boolean
        Dim dt As Date
        Dim mydynaTmp = Teleservices.structures_publiques_dmp.dbaseDMP.OpenRecordset("SELECT * FROM StatutIns WHERE idPatient=" & CStr(idPatient) & " order by N°", DAO.RecordsetTypeEnum.dbOpenDynaset)
        estInsQualifiePourPatientADate = False
        While Not mydynaTmp.EOF
            ' Rows without a verification date are ignored; the others are read in N° order, up to
            ' the first one checked after dateRef.
            If Not IsDBNull(mydynaTmp.Fields("DateVerif").Value) Then
                dt = mydynaTmp.Fields("DateVerif").Value
                If DateDiff(DateInterval.Day, dateRef, dt) > 0 Then
                    mydynaTmp.Close()
                    Return estInsQualifiePourPatientADate
                Else
                    estInsQualifiePourPatientADate = IIf(mydynaTmp.Fields("StatutIns").Value = Structures_publiques_services.statutIdentite.qualifiee, True, False)
                End If
            End If

            mydynaTmp.MoveNext()
        End While
        mydynaTmp.Close()

    End Function
    ''' <summary>
    ''' Any state not listed yields an empty label, and getLibelleEtat below does the same for DMP
    ''' document states.
    ''' </summary>
    Public Overrides Function getLibelleEtatMsSante(etat As Integer) As String

        Select Case etat
            Case etatMsSante.ME_ENVOYE
                Return "Envoyé"


            Case etatMsSante.ME_RECU
                Return "Reçu"


            Case etatMsSante.ME_REFUSE
                Return "Refusé"


            Case etatMsSante.ME_ERREUR
                Return "Erreur Envoi"

        End Select
        Return ""

    End Function

    Public Overrides Function getLibelleEtat(etatDmp As Integer) As String
        If etatDmp = naturedocument.ND_NONPRESENTDMP Then
            Return "Non présent dans le DMP"
        ElseIf etatDmp = naturedocument.ND_DISPONIBLE Then
            Return "Accessible dans le DMP"
        ElseIf etatDmp = naturedocument.ND_ARCHIVE Then
            Return "Archivé dans le DMP"
        ElseIf etatDmp = naturedocument.ND_SUPPRIME Then
            Return "Supprimé dans le DMP"

        ElseIf etatDmp = naturedocument.ND_MSSANTE_ERREUR_ENVOI Then
            Return "En Erreur Envoi"

        End If
        Return ""
    End Function

    Public Overrides Function getIndividusINS(idPatient As String) As Structures_publiques_services.INDIVIDU_INS
        ' Nothing is cached: every call rebuilds the individual through the refresh below.
        Return rafraichirIndividusINS(idPatient)

    End Function
    Public Overrides Function rafraichirIndividusINS(idPatient As String) As Structures_publiques_services.INDIVIDU_INS
        Dim res As structures_publiques_cartevitale.donnpatass
        ' The base result is kept in ins_individu_courant, and its birth date is then replaced by
        ' the one in the identity base. CInt throws on a non-numeric id.
        ins_individu_courant = MyBase.rafraichirIndividusINS(idPatient)
        res = Teleservices.structures_publiques_generalesVB.teleservices_librairie.getInfosPatientBaseIdent(CInt(idPatient))
        ins_individu_courant.DateNaissance = res.datenais
        Return ins_individu_courant

    End Function
    Public Overrides Function getBaseDirectory() As String
        ' Takes the parent of the database's folder, so a path such as X\data\base.mdb gives X.
        Return GetParent(GetDirectoryName(dbaseDMPPath)).FullName
    End Function


End Class
