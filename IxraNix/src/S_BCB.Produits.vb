' Connects the application's DAO databases to the bcb drug library. It loads a patient's
' pathologies, allergies and ongoing treatments into the global BCB_Patient, deletes stored
' posology rows, runs a prescription check through frmBCB, and looks up product facts: existence,
' price, reimbursement rate and library version. The parser helpers send no request of their own.
' Each sizes a buffer with GetLenString_Bcb, fills it with GetString_Bcb, drops a trailing Chr(0),
' then splits lines on vbCrLf and fields on "@". Callers therefore run them right after the bcb
' call whose result they decode, as S_BCB_Version and S_BCB_PrixProduit do.
Option Strict Off
Option Explicit On

Imports Teleservices.fonctionsCommunes
Partial Module S_BCB

    ''' <summary>
    ''' Copies the current row of rs into a Type_PosoDec without moving the recordset, so the caller
    ''' positions it and advances it. The twelve quantity, unit and code fields take the raw field
    ''' value. The three text fields and the two Nombre_Unites fields go through videsinull instead.
    ''' </summary>
    Private Function ChargerTypePosoDec(ByRef rs As DAO.Recordset) As bcb.Type_PosoDec
        ChargerTypePosoDec.Qte1UP1 = rs.Fields("Qte1UP1").Value
        ChargerTypePosoDec.Qte2UP1 = rs.Fields("Qte2UP1").Value
        ChargerTypePosoDec.MaxUP1 = rs.Fields("MaxUP1").Value
        ChargerTypePosoDec.Qte1UP2 = rs.Fields("Qte1UP2").Value
        ChargerTypePosoDec.Qte2UP2 = rs.Fields("Qte2UP2").Value
        ChargerTypePosoDec.MaxUP2 = rs.Fields("MaxUP2").Value
        ChargerTypePosoDec.UtilUP1 = rs.Fields("UtilUP1").Value
        ChargerTypePosoDec.UtilUP2 = rs.Fields("UtilUP2").Value
        ChargerTypePosoDec.NbUP1 = rs.Fields("NbUP1").Value
        ChargerTypePosoDec.NbUP2 = rs.Fields("NbUP2").Value
        ChargerTypePosoDec.Code_UP1 = rs.Fields("Code_UP1").Value
        ChargerTypePosoDec.Code_UP2 = rs.Fields("Code_UP2").Value

        ChargerTypePosoDec.PosologieUP1 = videsinull(rs.Fields("PosologieUP1"))
        ChargerTypePosoDec.PosologieUP2 = videsinull(rs.Fields("PosologieUP2"))
        ChargerTypePosoDec.Commentaire = videsinull(rs.Fields("Commentaire"))

        ChargerTypePosoDec.Nombre_UnitesUP1 = videsinull(rs.Fields("Nombre_UnitesUP1"))
        ChargerTypePosoDec.Nombre_UnitesUP2 = videsinull(rs.Fields("Nombre_UnitesUP2"))

    End Function

    Public Sub S_BCB_EffacerOrdonnance(ByRef baseordo As DAO.Database, ByRef noordostruct As Integer)
        ' Both posology tables are keyed by the same idordo, so a prescription's stored posology
        ' is cleared with two deletes. The id is a number concatenated into the SQL text.
        baseordo.Execute("delete from BCB_Type_Posologie where idordo = " & noordostruct, dbOptions)
        baseordo.Execute("delete from BCB_Type_PosoDec where idordo = " & noordostruct, dbOptions)
    End Sub

    Private Function S_BCB_ChargerDonneesPatient(ByRef basePatient As DAO.Database, ByRef nopatient As Integer, ByRef datedonnees As Date) As Boolean

        Dim sSql As String
        Dim rs As DAO.Recordset

        ' Each array restarts with one blank slot. A slot is appended only when the last slot
        ' already holds a code, so the first kept row fills index 0 and no kept rows leaves one
        ' blank entry. For example, two BCB pathologies end at indices 0 and 1, giving a UBound of
        ' 1.
        ReDim BCB_Patient.Pathologies(0)
        ReDim BCB_Patient.allergies(0)

        ' The zero date asks for the current data, any other date for the data as they stood then.
        If datedonnees <> Date.FromOADate(0) Then
            ' Keeps data added before the given date and not deleted by then, which rebuilds the
            ' record as of that moment. The date is written month first inside # delimiters for
            ' the Access SQL date literal.
            sSql = "SELECT * FROM S_DonneePatient LEFT JOIN S_Dictionnaire ON S_DonneePatient.iddictionnaire = S_Dictionnaire.id WHERE S_DonneePatient.dateajout<#" & CDate(datedonnees).ToString("MM/dd/yyyy HH:mm:ss") & "# AND (S_DonneePatient.datesuppression Is Null Or S_DonneePatient.datesuppression>#" & CDate(datedonnees).ToString("MM/dd/yyyy HH:mm:ss") & "#) AND S_DonneePatient.idpatient=" & nopatient
        Else
            sSql = "SELECT * FROM S_DonneePatient LEFT JOIN S_Dictionnaire ON S_DonneePatient.iddictionnaire = S_Dictionnaire.id WHERE S_DonneePatient.idpatient= " & nopatient & " AND S_DonneePatient.supprime=False"
        End If

        rs = basePatient.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        Do While Not rs.EOF

            Select Case rs.Fields("type").Value
                Case "PATHOLOGIE"
                    ' A pathology is kept when it comes from BCB or is classified CIM10. A
                    ' substance is kept only when BDM is BCB. Rows of any other type fall to Case
                    ' Else and are skipped.
                    If rs.Fields("BDM").Value = "BCB" Or rs.Fields("Classification").Value = "CIM10" Then
                        If BCB_Patient.Pathologies(UBound(BCB_Patient.Pathologies)).Code <> "" Then
                            ReDim Preserve BCB_Patient.Pathologies(UBound(BCB_Patient.Pathologies) + 1)
                        End If
                        BCB_Patient.Pathologies(UBound(BCB_Patient.Pathologies)).Origine = rs.Fields("Classification").Value
                        BCB_Patient.Pathologies(UBound(BCB_Patient.Pathologies)).Code = rs.Fields("code").Value
                        BCB_Patient.Pathologies(UBound(BCB_Patient.Pathologies)).Libelle = rs.Fields("libelle").Value
                    End If
                Case "SUBSTANCE"
                    If rs.Fields("BDM").Value = "BCB" Then
                        If BCB_Patient.allergies(UBound(BCB_Patient.allergies)).Code <> "" Then
                            ReDim Preserve BCB_Patient.allergies(UBound(BCB_Patient.allergies) + 1)
                        End If
                        BCB_Patient.allergies(UBound(BCB_Patient.allergies)).Origine = rs.Fields("Classification").Value
                        BCB_Patient.allergies(UBound(BCB_Patient.allergies)).Code = rs.Fields("code").Value
                        BCB_Patient.allergies(UBound(BCB_Patient.allergies)).Libelle = rs.Fields("libelle").Value
                    End If

                Case Else
            End Select
            rs.MoveNext()
        Loop
        rs.Close()

    End Function
    '''<summary>
    ''' Fonction qui verifie une ordonnance. 
    ''' Attention : la base de l'ordonnance à vérifier doit avoir été servie dans la variable globale BCB_ordonnance avant de lancer cette fonction.
    ''' La variable qui comporte les contre-indications est BCB_ordonnance.BCB_Alertes
    ''' </summary>
    Public Function S_BCB_VerifierOrdonnance() As Integer
        ' While BCB_Params.SaisieEnCours is True, the check is skipped and 0 is returned.
        If BCB_Params.SaisieEnCours = True Then Return 0

        ' Ouverture de la feuille BCB pour chargement des options et variables générales
        BCB_Params.ModeControle = True

        ' The form exists only for this check. ModeControle is True while VerifierOrdonnance runs
        ' and is set back to False once the form is closed.
        With New frmBCB
            S_BCB_VerifierOrdonnance = .VerifierOrdonnance(False, True)
            .Close()
        End With
        BCB_Params.ModeControle = False
    End Function

    Public Function S_BCB_Version() As String

        'Fonction permettant de récupérer les infos de version (n° d'affiche et date de création et mise à jour. 
        Dim ret As Integer
        Dim tVersion As New bcb.Type_Version
        Dim version As String = ""
        Dim taffiche() As String = Nothing

        Dim info As String = ""

        'récupération du numéro d'affiche
        ret = bcb.Info_Bcb(info, version)

        If ret < 0 Then
        Else
            ' The version string is "@"-separated and its fourth field, index 3, is the number
            ' shown. If Info_Bcb returns a negative value, taffiche stays Nothing and the number
            ' is left empty.
            taffiche = Split(version, "@")
        End If

        'Récupération des dates de création et mise à jour
        ret = bcb.Version_Bcb(tVersion)

        If ret > 0 Then
            ' Version_Bcb's result is decoded into tVersion only on a positive return. Otherwise
            ' the dates stay as the New structure left them.
            ret = S_BCB_resultattotypeversion(tVersion)
        End If

        'Affichage en fonction des dates 
        If Trim(tVersion.MiseAJour) = "" Then
            S_BCB_Version = "BCB v. " & If(taffiche Is Nothing, "", taffiche(3)) & " du " & tVersion.Creation
        Else
            S_BCB_Version = "BCB v. " & If(taffiche Is Nothing, "", taffiche(3)) & " mise à jour le " & tVersion.MiseAJour
        End If

    End Function
    Public Function S_BCB_CipExiste(ByRef cip As String) As Boolean
        Dim Libelle As String
        Dim ret As Integer
        Libelle = ""

        ' An empty code answers False without calling the library.
        If cip = "" Then
            S_BCB_CipExiste = False
            Exit Function
        End If

        ret = bcb.LibelleProduit_Bcb(cip, Libelle)
        ' Only the return code matters. The label filled by LibelleProduit_Bcb is discarded.
        S_BCB_CipExiste = ret > 0
    End Function
    ''' <summary>
    ''' Resets the same sixteen fields that S_BCB_resultattotableautypestatut fills. Numbers become
    ''' 0 and texts become "".
    ''' </summary>
    Public Sub Init_Type_Statut(ByRef ts As bcb.Type_Statut)
        ts.ForfaitSupplementaire = 0
        ts.AgrementCollectivite = 0
        ts.MedicamentException = 0
        ts.CodeStatut = 0

        ts.CodePrescRestreinte1 = 0
        ts.CodePrescRestreinte2 = 0
        ts.CodePrescRestreinte3 = 0

        ts.LibelleStatut = ""
        ts.LibellePresc1 = ""
        ts.LibellePresc2 = ""
        ts.LibellePresc3 = ""

        ts.Decret1 = ""
        ts.Decret2 = ""
        ts.Decret3 = ""

        ts.NumeroAMM = ""
        ts.DateAMM = ""

    End Sub
    Public Function S_BCB_LPPExiste(ByRef cip As String) As Boolean
        Dim Libelle As String
        Dim nbre As Integer
        Dim tp As bcb.Type_Produit

        Libelle = ""

        If cip = "" Then
            S_BCB_LPPExiste = False
            Exit Function
        End If

        ' The product exists in LPP when the call reports at least one product. The structure it
        ' fills is not used.
        nbre = bcb.LPPProduits_Bcb(cip, tp)

        S_BCB_LPPExiste = nbre > 0
    End Function
    Public Function S_BCB_PrixProduit(ByRef cip As String, Optional ByVal l_UCD As Boolean = False) As Single
        Dim Prix As Single
        Dim PrixUnitaire As Single
        Dim nbre As Integer
        Dim Ret As Integer
        Dim tEconomique As New bcb.Type_Economique
        Dim typeunit As Integer
        Dim tIdent As New bcb.Type_Identifiant
        Dim tEco As New bcb.Type_Economique
        Prix = 0

        Ret = bcb.Economique_Bcb(cip, tEco)
        If Ret > 0 Then
            ' The figures are read back through S_BCB_resultattotypeeconomique into tEconomique.
            ' The tEco argument passed to Economique_Bcb is not read afterwards.
            Ret = S_BCB_resultattotypeeconomique(tEconomique)
            ' Prix_Vente is divided by 100. For example, 1250 gives 12.5. If the lookup fails, the
            ' price stays 0.
            Prix = tEconomique.Prix_Vente / 100
        End If

        If l_UCD Then
            PrixUnitaire = Prix
            nbre = bcb.NombreUCDParCIP_Bcb(cip, typeunit)
            ' With l_UCD set, the box price is split over the number of units per CIP. For
            ' example, 12.5 over 10 units gives 1.25. A count of 0 or 1 leaves the whole price.
            If nbre > 1 Then
                Prix = PrixUnitaire / nbre
            End If
        End If

        S_BCB_PrixProduit = Prix
    End Function
    Public Function S_BCB_tauxRemb(ByRef cip As String) As Single
        Dim Ret As Integer
        Dim tEco As New bcb.Type_Economique
        Dim tEconomique As New bcb.Type_Economique
        S_BCB_tauxRemb = 0
        Ret = bcb.Economique_Bcb(cip, tEco)
        If Ret > 0 Then
            ' The rate stays 0 when Economique_Bcb does not return a positive value.
            Ret = S_BCB_resultattotypeeconomique(tEconomique)
            S_BCB_tauxRemb = tEconomique.Taux_SS
        End If
    End Function
    Public Function S_BCB_ChargerTraitementsEnCoursPatient( _
                        ByRef basePatient As DAO.Database, _
                        ByRef nopatient As Integer, _
                        ByRef noordostruct As Integer) As Boolean

        Dim sSql As String
        Dim rs As DAO.Recordset
        Dim ladate As String
        Dim ptr As Object
        Dim tarbo As String

        ladate = ""
        ' Unlike the pathology and allergy arrays, index 0 here is never filled. Every kept line
        ' is appended, so entries start at index 1 and UBound equals the number of treatments.
        ReDim BCB_Patient.TraitementsEC(0)

        ' Lecture de la date de l'ordonnance

        If noordostruct <> 0 Then
            ' The prescription date limits the search to lines that started before it. With
            ' noordostruct 0, or no matching row, ladate stays "" and the other query is used.
            rs = basePatient.OpenRecordset("select dateordo from s_ordo where id = " & noordostruct, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            If Not rs.EOF Then ladate = CDate(rs.Fields("dateordo").Value).ToString("MM/dd/yyyy")
            rs.Close()
        End If

        If ladate <> "" Then
            ' Both queries exclude 'TYPE' prescriptions and deleted lines. A line is kept when tlc
            ' is set, when it has no end date, or when it is running now. That last test uses the
            ' current time, not the prescription date.
            sSql = "SELECT S_LigneOrdo.*, S_Ordo.*, S_Ordo.typeordo, S_LigneOrdo.tlc, * " &
                    "FROM S_LigneOrdo LEFT JOIN S_Ordo ON S_LigneOrdo.idordo = S_Ordo.id " &
                    "WHERE S_LigneOrdo.idpatient = " & nopatient & " " &
                    "AND S_Ordo.typeordo <> 'TYPE' and S_LigneOrdo.Supprime = False and S_LigneOrdo.datedebut < #" & ladate & "# and " &
                    "(S_LigneOrdo.tlc = True or S_LigneOrdo.datefin is null or (S_LigneOrdo.datedebut <= #" & Now.ToString("MM/dd/yyyy HH:mm:ss") & "# AND S_LigneOrdo.datefin > #" & Now.ToString("MM/dd/yyyy HH:mm:ss") & "#))"
        Else
            sSql = "SELECT S_LigneOrdo.*, S_Ordo.*, S_Ordo.typeordo, S_LigneOrdo.tlc, * " &
                    "FROM S_LigneOrdo LEFT JOIN S_Ordo ON S_LigneOrdo.idordo = S_Ordo.id " &
                    "WHERE S_LigneOrdo.idpatient = " & nopatient & " " &
                    "AND S_Ordo.typeordo <> 'TYPE' and S_LigneOrdo.Supprime = False and " &
                    "(S_LigneOrdo.tlc = True or S_LigneOrdo.datefin is null or (S_LigneOrdo.datedebut <= #" & Now.ToString("MM/dd/yyyy HH:mm:ss") & "# AND S_LigneOrdo.datefin > #" & Now.ToString("MM/dd/yyyy HH:mm:ss") & "#))"
        End If

        rs = basePatient.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        Do While Not rs.EOF

            rs.Edit()

            If Not (IsDBNull(rs.Fields("typecode").Value)) And Not (IsDBNull(rs.Fields("code").Value)) Then
                ' Only lines coded as CIP or DCI with a non-empty code count. A line already
                ' renewed, according to S_LigneDejaRenouvellee, is left out so the same treatment
                ' is not listed twice.
                If (rs.Fields("typecode").Value = "CIP" Or rs.Fields("typecode").Value = "DCI") And rs.Fields("code").Value <> "" Then

                    If Not S_LigneDejaRenouvellee(rs.Fields("S_LigneOrdo.id").Value) Then
                        ReDim Preserve BCB_Patient.TraitementsEC(UBound(BCB_Patient.TraitementsEC) + 1)
                        BCB_Patient.TraitementsEC(UBound(BCB_Patient.TraitementsEC)).cip = rs.Fields("code").Value

                        ' A 13-character code is converted by CIP13_CIP_Bcb into a 255-space
                        ' buffer. The buffer passes through S_BCB_resultattostring before it
                        ' replaces the stored code. Codes of other lengths are kept as read.
                        If Len(BCB_Patient.TraitementsEC(UBound(BCB_Patient.TraitementsEC)).cip) = 13 Then
                            tarbo = Space(255)
                            ptr = bcb.CIP13_CIP_Bcb(BCB_Patient.TraitementsEC(UBound(BCB_Patient.TraitementsEC)).cip, tarbo)
                            S_BCB_resultattostring(tarbo)
                            BCB_Patient.TraitementsEC(UBound(BCB_Patient.TraitementsEC)).cip = tarbo
                        End If

                        ' The id is read as "S_LigneOrdo.Id" because the join returns an id column
                        ' from both tables.
                        BCB_Patient.TraitementsEC(UBound(BCB_Patient.TraitementsEC)).idLigneOrdo = rs.Fields("S_LigneOrdo.Id").Value
                    End If
                End If
            End If
            rs.MoveNext()
        Loop
        rs.Close()

    End Function

    ' Vérifie si un cip correspondant à un produit a déjà été saisi dans l'ordonnance
    ' IndiceEC = -1 si ce n'est pas un traitement en cours
    Public Function S_BCB_ProduitDejaSaisi(ByRef cip As String, ByRef IndiceEC As Integer) As Boolean
        Dim Indice As Integer
        S_BCB_ProduitDejaSaisi = False
        For Indice = 0 To UBound(BCB_Ordonnance.BCB_LigneOrdonnance)
            If BCB_Ordonnance.BCB_LigneOrdonnance(Indice).PosoReference.Code_CIP <> "" Then
                If BCB_Ordonnance.BCB_LigneOrdonnance(Indice).PosoReference.Code_CIP = cip And Not Indice = IndiceEC Then
                    S_BCB_ProduitDejaSaisi = True
                    Exit For
                End If
            End If
        Next
    End Function
    Public Function S_BCB_LibelleArenouveler(ByRef p As String) As String
        ' A blank count or "0" gives an empty label. For example, "3" gives "*** A renouveler 3
        ' fois ***".
        If Trim(p) <> "" And Trim(p) <> "0" Then
            Return "*** A renouveler " & p & " fois ***"
        End If
        Return ""
    End Function
    Public Function S_BCB_tableaustringtostring(ByVal tp() As String) As Integer
        Dim chemin As String
        chemin = ""
        ' This is the inverse of the "@" split in S_BCB_resultattotableaustring. For example,
        ' {"a","b"} is sent as "a@b", and SetString_Bcb's return code is returned unchanged.
        chemin = Join(tp, "@")
        S_BCB_tableaustringtostring = bcb.SetString_Bcb(chemin)
    End Function
    Public Function S_BCB_resultattotableaustring(ByRef tp() As String) As Integer
        Dim nbre As Integer
        Dim lignes() As String
        Dim resultat As String = Space(bcb.GetLenString_Bcb)

        nbre = bcb.GetString_Bcb(resultat)

        If Mid(resultat, Len(resultat), 1) = Chr(0) Then
            resultat = Mid(resultat, 1, Len(resultat) - 1)
        End If

        lignes = Split(resultat, vbCrLf)

        ' The whole result is split on "@", and the return value is the UBound. For example,
        ' "a@b@c" returns 2, and an empty result returns 0 with one empty element.
        tp = Split(resultat, "@")
        S_BCB_resultattotableaustring = UBound(tp)
    End Function
    Public Function S_BCB_resultattotableautypeproduitindication( _
                ByRef tp() As bcb.Type_ProduitIndication) As Integer

        Dim nbre As Integer
        Dim lignes() As String
        Dim ltp() As String = Nothing
        Dim Indice As Integer
        Dim resultat As String = Space(bcb.GetLenString_Bcb)

        nbre = bcb.GetString_Bcb(resultat)

        If Mid(resultat, Len(resultat), 1) = Chr(0) Then
            resultat = Mid(resultat, 1, Len(resultat) - 1)
        End If

        lignes = Split(resultat, vbCrLf)
        ReDim tp(UBound(lignes))

        For Indice = 0 To UBound(lignes)
            ' Each line must carry at least four "@" fields, in the order Flag, Code, Libelle,
            ' LibelleAMM.
            ltp = Split(lignes(Indice), "@")
            tp(Indice).Flag = ltp(0)
            tp(Indice).Code = ltp(1)
            tp(Indice).Libelle = ltp(2)
            tp(Indice).LibelleAMM = ltp(3)

        Next

        ' This is the UBound of the lines, as in the other parsers. For example, three
        ' lines return 2.
        S_BCB_resultattotableautypeproduitindication = UBound(lignes)

    End Function

    Public Function S_BCB_resultattotableautypestatut( _
            ByRef tp As bcb.Type_Statut) As Integer

        Dim nbre As Integer
        Dim ltp() As String = Nothing
        Dim resultat As String = Space(bcb.GetLenString_Bcb)

        nbre = bcb.GetString_Bcb(resultat)

        If Mid(resultat, Len(resultat), 1) = Chr(0) Then
            resultat = Mid(resultat, 1, Len(resultat) - 1)
        End If

        ' A single record of sixteen "@" fields, indices 0 to 15. Numeric fields take their text
        ' through the implicit conversion that Option Strict Off allows. Exactly sixteen fields
        ' return 15.
        ltp = Split(resultat, "@")
        tp.ForfaitSupplementaire = ltp(0)
        tp.AgrementCollectivite = ltp(1)
        tp.MedicamentException = ltp(2)

        tp.CodeStatut = ltp(3)
        tp.CodePrescRestreinte1 = ltp(4)
        tp.CodePrescRestreinte2 = ltp(5)
        tp.CodePrescRestreinte3 = ltp(6)

        tp.LibelleStatut = ltp(7)
        tp.LibellePresc1 = ltp(8)
        tp.LibellePresc2 = ltp(9)
        tp.LibellePresc3 = ltp(10)

        tp.Decret1 = ltp(11)
        tp.Decret2 = ltp(12)
        tp.Decret3 = ltp(13)

        tp.NumeroAMM = ltp(14)
        tp.DateAMM = ltp(15)

        S_BCB_resultattotableautypestatut = UBound(ltp)

    End Function
    Public Function S_BCB_resultattotableautypeequivalent( _
                        ByRef tp() As bcb.Type_Equivalent) As Integer

        Dim res As Integer
        Dim lignes() As String
        Dim ltp() As String = Nothing
        Dim Indice As Integer
        Dim resultat As String = Space(bcb.GetLenString_Bcb)

        res = bcb.GetString_Bcb(resultat)

        If Mid(resultat, Len(resultat), 1) = Chr(0) Then
            resultat = Mid(resultat, 1, Len(resultat) - 1)
        End If

        ' An empty result returns 0 and leaves tp unchanged. A single line also returns 0, because
        ' the count is UBound(lignes).
        If resultat = "" Then S_BCB_resultattotableautypeequivalent = 0 : Exit Function

        lignes = Split(resultat, vbCrLf)
        ReDim tp(UBound(lignes))

        For Indice = 0 To UBound(lignes)
            ltp = Split(lignes(Indice), "@")
            tp(Indice).Flag = ltp(0)
            ' The point in the rate and in the price at index 8 is turned into a comma before the
            ' implicit conversion. For example, "65.5" becomes "65,5". Each line needs eleven
            ' fields.
            tp(Indice).Taux_SS = Replace(ltp(1), ".", ",")
            tp(Indice).Code_Classe = ltp(2)
            tp(Indice).Libelle_Classe = ltp(3)
            tp(Indice).CIP = ltp(4)

            tp(Indice).Libelle_Produit = ltp(5)
            tp(Indice).Forme = ltp(6)
            tp(Indice).Presentation = ltp(7)
            tp(Indice).Prix_Vente = Replace(ltp(8), ".", ",")
            tp(Indice).Conditionnement = ltp(9)
            tp(Indice).Laboratoire = ltp(10)

        Next

        S_BCB_resultattotableautypeequivalent = UBound(lignes)

    End Function
    Public Function S_BCB_resultattotableauproduit(ByRef tp() As bcb.Type_Produit) As Integer
        Dim res As Integer
        Dim lignes() As String
        Dim ltp() As String = Nothing
        Dim Indice As Integer
        Dim resultat As String = Space(bcb.GetLenString_Bcb)

        res = bcb.GetString_Bcb(resultat)

        If Mid(resultat, Len(resultat), 1) = Chr(0) Then
            resultat = Mid(resultat, 1, Len(resultat) - 1)
        End If
        ' An empty result returns 0 and leaves tp untouched. Otherwise each line gives cip,
        ' Libelle and Commentaire from its first three "@" fields.
        If resultat = "" Then S_BCB_resultattotableauproduit = 0 : Exit Function

        lignes = Split(resultat, vbCrLf)
        ReDim tp(UBound(lignes))

        For Indice = 0 To UBound(lignes)
            ltp = Split(lignes(Indice), "@")
            tp(Indice).cip = ltp(0)
            tp(Indice).Libelle = ltp(1)
            tp(Indice).Commentaire = ltp(2)

        Next

        ' The UBound of the lines is returned. For example, two products give 1.
        S_BCB_resultattotableauproduit = UBound(lignes)

    End Function

End Module
