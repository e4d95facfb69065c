' Moves a prescription (ordonnance) and its medication posology records between an in-memory
' tBCBordonnance structure, the DAO database and the BCB entry dialog. S_BCB_NouvelleOrdonnance
' resets the structure, and S_BCB_ChargerOrdonnance calls it before filling lines from S_LigneOrdo
' and the two posology tables. S_BCB_SauverOrdonnance does the reverse: it erases the stored
' posology rows for the prescription, then writes a reference row and an entered row per line to
' BCB_Type_Posologie and BCB_Type_PosoDec. S_BCB_Saisie passes its options to the modal form
' through the shared BCB_Params record and reads the outcome back from it after the form closes.
Imports Teleservices.fonctionsCommunes
Imports Teleservices.UpgradeSupport

Partial Module S_BCB

#Region "Gestion de l'ordonnance"
    ''' <summary>
    ''' Each array becomes one default element (upper bound 0), not zero elements, so callers that
    ''' loop from 0 to UBound always see at least one slot. Always returns True.
    ''' </summary>
    Public Function S_BCB_NouvelleOrdonnance(ByRef Ordo As tBCBordonnance) As Boolean

        'Initialisation des interactions par un tableau vide afin d'éviter toutes erreurs ultérieures
        ReDim Ordo.Interactions(0)
        ReDim Ordo.ContreIndications(0)
        ReDim Ordo.ControleAllergies(0)
        ReDim Ordo.BCB_LigneOrdonnance(0)
        ReDim Ordo.TraitementsEC(0)
        Ordo.TexteRTFOrigine = ""

        Return True

    End Function

    ''' <summary>
    ''' The form gets nothing through arguments. Every option is written into the shared BCB_Params
    ''' before ShowDialog, so these assignments must stay ahead of the call.
    ''' </summary>
    Public Function S_BCB_Saisie(Optional ByRef idLigneOrdo As String = "", Optional ByRef OngletDefaut As Short = 0, Optional ByRef BloquerAjouter As Boolean = False, Optional ByRef BloquerModifier As Boolean = False, Optional ByRef BloquerSupprimer As Boolean = False) As Boolean

        'OngletDefaut : 0 : BCB
        '               1 : Cris
        '               2 : Onglet des médicaments via CIS
        '               9 : Affichage contre indications et interactions de l'ordonnance

        '*************************************************************************************************************************************************
        'Ouverture de la fenêtre de saisie BCB en affichant l'onglet précisé en paramètre si besoin
        '*************************************************************************************************************************************************

        BCB_Params.OngletDefaut = OngletDefaut
        BCB_Params.idLigneOrdo = idLigneOrdo

        ' The Bloquer flags are inverted into Autoriser flags, so passing no arguments allows
        ' adding, modifying and deleting.
        BCB_Params.AutoriserAjouter = Not CBool(BloquerAjouter)
        BCB_Params.AutoriserModifier = Not CBool(BloquerModifier)
        BCB_Params.AutoriserSupprimer = Not CBool(BloquerSupprimer)
        ' Reset on every call so that a weight or height change flagged in an earlier session is
        ' not reported again.
        BCB_Params.PoidsOuTailleModifies = False

        ' Modal call: execution resumes only once the form closes, and the form is expected to
        ' have set BCB_ResultatSaisie by then.
        frmBCB.ShowDialog()

        Return BCB_Params.BCB_ResultatSaisie

    End Function

    ''' <summary>
    ''' Rewrites the stored posology of an existing prescription. Each line with a CIP code adds
    ''' four rows (typeligne 0 and 1 in each of the two tables), so three such lines give six rows
    ''' per table. Returns False with a message if any identifier is missing.
    ''' </summary>
    Public Function S_BCB_SauverOrdonnance(ByRef baseordo As DAO.Database, ByRef Ordo As tBCBordonnance) As Boolean

        Dim rs As DAO.Recordset
        Dim rs2 As DAO.Recordset
        Dim Ind As Integer
        Dim newId As Long, newId2 As Long

        ' Both identifier checks run before anything is erased, so a rejected call leaves the
        ' stored prescription untouched.
        If Ordo.IdOrdo <= 0 Then MsgBox("ERREUR : identifiant de l'ordonnance non défini dans S_BCB_SauverOrdonnance", MsgBoxStyle.Critical, S_BCB_TITRE) : Return False


        For Ind = 0 To UBound(Ordo.BCB_LigneOrdonnance)
            With Ordo.BCB_LigneOrdonnance(Ind)
                ' Only lines carrying a CIP code need a line identifier; lines with an empty code
                ' are skipped later and never saved here.
                If Ordo.BCB_LigneOrdonnance(Ind).PosoReference.Code_CIP <> "" And .idLigneOrdo <= 0 Then MsgBox("ERREUR : identifiant d'une des lignes de l'ordonnance non défini dans S_BCB_SauverOrdonnance", MsgBoxStyle.Critical, S_BCB_TITRE) : Return False
            End With
        Next

        'On recherche l'identifiant suivant disponible
        newId = -1
        newId2 = -1


        ' The next id is the highest id plus one, so a highest id of 41 gives 42. An empty table
        ' (max is Null) starts at 1.
        newId = S_ProchainId(baseordo, "BCB_Type_Posologie")
        rs = baseordo.OpenRecordset("BCB_Type_Posologie", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        newId2 = S_ProchainId(baseordo, "BCB_Type_PosoDec")
        rs2 = baseordo.OpenRecordset("BCB_Type_PosoDec", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        ' Existing rows for this prescription are removed before the loop inserts fresh ones,
        ' which turns the save into a full replacement rather than a merge.
        S_BCB_EffacerOrdonnance(baseordo, Ordo.IdOrdo)

        For Ind = 0 To UBound(Ordo.BCB_LigneOrdonnance)

            Dim LigneOrdoTmp As tBCBligneOrdonnance
            LigneOrdoTmp = Ordo.BCB_LigneOrdonnance(Ind)

            With LigneOrdoTmp

                ' Lines without a CIP code get no posology rows, so a reload will treat them as
                ' having lost their BCB data.
                If LigneOrdoTmp.PosoReference.Code_CIP <> "" Then

                    'Type_Posologie - Quantités standards
                    SauverTypePoso(Ordo.IdOrdo, LigneOrdoTmp.idLigneOrdo, 0, rs, LigneOrdoTmp.PosoReference, newId)
                    ' newId and newId2 advance once per row written to their own table, so both
                    ' grow by 2 for each saved line.
                    newId = newId + 1

                    'Type_PosoDec - Quantités standards
                    SauverTypePosoDec(Ordo.IdOrdo, LigneOrdoTmp.idLigneOrdo, 0, rs2, LigneOrdoTmp.PosoDecReference, newId2)
                    newId2 = newId2 + 1

                    'Type_Posologie - Quantités saisies
                    SauverTypePoso(Ordo.IdOrdo, LigneOrdoTmp.idLigneOrdo, 1, rs, LigneOrdoTmp.PosoSaisie, newId)
                    newId = newId + 1

                    'Type_PosoDec - Quantités saisies
                    SauverTypePosoDec(Ordo.IdOrdo, LigneOrdoTmp.idLigneOrdo, 1, rs2, LigneOrdoTmp.PosoDecSaisie, newId2)
                    newId2 = newId2 + 1
                End If

            End With
        Next

        ' Both recordsets stay open across every line and are closed only here, after the last
        ' insert.
        rs.Close()
        rs2.Close()

        Return True

    End Function

    ''' <summary>
    ''' Appends one BCB_Type_Posologie row inside its own BeginTrans/CommitTrans pair, so each row
    ''' is committed separately rather than the whole prescription at once. typeligne 0 marks the
    ''' reference quantities and 1 the entered ones.
    ''' </summary>
    Private Sub SauverTypePoso(ByRef noordo As Integer, ByRef noligne As Integer, ByRef typeligne As Short, ByRef rs As DAO.Recordset, ByRef S As bcb.Type_Posologie, ByVal newId As Long)
        Log("s1")

        DAODBEngine_definst.BeginTrans()
        Log("s2")
        rs.AddNew()
        Log("s3")
        Log("s4")
        rs.Fields("idordo").Value = noordo
        rs.Fields("idligneordo").Value = noligne
        ' The period number is always written as 1; only one period per line is stored.
        rs.Fields("noperiode").Value = 1
        rs.Fields("typeligne").Value = typeligne

        rs.Fields("Quantite1").Value = S.Quantite1
        rs.Fields("Quantite2").Value = S.Quantite2
        rs.Fields("Code_Unite_De_Prise").Value = S.Code_Unite_De_Prise
        rs.Fields("Code_Unite_De_Prise2").Value = S.Code_Unite_De_Prise2
        rs.Fields("P_Kg").Value = S.P_Kg
        rs.Fields("Adequation_UP1_UP2").Value = S.Adequation_UP1_UP2
        rs.Fields("Combien1").Value = S.Combien1
        rs.Fields("Combien2").Value = S.Combien2
        rs.Fields("Tous_Les").Value = S.tous_les
        Log("s5")
        rs.Fields("Code_Duree1").Value = S.Code_Duree1
        rs.Fields("Code_Moment").Value = S.Code_Moment
        rs.Fields("Pendant1").Value = S.Pendant1
        rs.Fields("Pendant2").Value = S.Pendant2
        rs.Fields("Code_Duree2").Value = S.Code_Duree2
        rs.Fields("Maximum").Value = S.Maximum
        rs.Fields("Maximum_Pds").Value = S.Maximum_Pds
        rs.Fields("Code_Duree3").Value = S.Code_Duree3
        rs.Fields("Code_Prise1").Value = S.Code_Prise1
        rs.Fields("Code_Prise2").Value = S.Code_Prise2
        rs.Fields("Nombre_Unites").Value = S.Nombre_Unites
        rs.Fields("Code_Posologie").Value = S.Code_Posologie
        rs.Fields("Code_CIP").Value = S.Code_CIP
        rs.Fields("Terrain").Value = S.Terrain
        rs.Fields("Code_Par").Value = S.Code_Par
        ' The comment is trimmed here but not in SauverTypePosoDec.
        rs.Fields("Commentaire").Value = Trim(S.Commentaire)

        Log("s6")
        ' In DAO, 1 is dbUpdateRegular: the new record is written immediately.
        rs.Update(1)
        Log("s7")
        DAODBEngine_definst.CommitTrans()
    End Sub

    ''' <summary>
    ''' Same row layout keys as SauverTypePoso (prescription, line, period 1, typeligne), but with
    ''' the decimal per-unit quantities, and with no transaction of its own.
    ''' </summary>
    Private Sub SauverTypePosoDec(ByRef noordo As Integer, ByRef noligne As Integer, ByRef typeligne As Short, ByRef rs As DAO.Recordset, ByRef S As bcb.Type_PosoDec, ByVal newId As Long)
        rs.AddNew()
        rs.Fields("idordo").Value = noordo
        rs.Fields("idligneordo").Value = noligne
        rs.Fields("noperiode").Value = 1
        rs.Fields("typeligne").Value = typeligne
        rs.Fields("Qte1UP1").Value = S.Qte1UP1
        rs.Fields("Qte2UP1").Value = S.Qte2UP1
        rs.Fields("MaxUP1").Value = S.MaxUP1
        rs.Fields("Qte1UP2").Value = S.Qte1UP2
        rs.Fields("Qte2UP2").Value = S.Qte2UP2
        rs.Fields("MaxUP2").Value = S.MaxUP2
        rs.Fields("UtilUP1").Value = S.UtilUP1
        rs.Fields("UtilUP2").Value = S.UtilUP2
        rs.Fields("NbUP1").Value = S.NbUP1
        rs.Fields("NbUP2").Value = S.NbUP2
        rs.Fields("Code_UP1").Value = S.Code_UP1
        rs.Fields("Code_UP2").Value = S.Code_UP2
        rs.Fields("PosologieUP1").Value = S.PosologieUP1
        rs.Fields("PosologieUP2").Value = S.PosologieUP2
        rs.Fields("Commentaire").Value = S.Commentaire
        rs.Fields("Nombre_UnitesUP1").Value = S.Nombre_UnitesUP1
        rs.Fields("Nombre_UnitesUP2").Value = S.Nombre_UnitesUP2
        rs.Update(1)
    End Sub

    ''' <summary>
    ''' Rebuilds OrdoDestination from the database. Returns False for id 0 or when the prescription
    ''' has no lines. Lines whose posology rows are both missing are dropped from the array and
    ''' marked in the database; the rest are packed densely in numero order.
    ''' </summary>
    Public Function S_BCB_ChargerOrdonnance(ByRef baseordo As DAO.Database, ByRef IdOrdoStruct As Integer, ByRef OrdoDestination As tBCBordonnance) As Boolean

        Dim rs As DAO.Recordset
        Dim rs2 As DAO.Recordset
        Dim rs3 As DAO.Recordset
        Dim NoLigne As Integer
        Dim AffichageCrespUnique As Boolean

        If IdOrdoStruct = 0 Then
            MsgBox("Numéro de l'ordonnance à charger invalide", MsgBoxStyle.Critical, S_BCB_TITRE)
            Return False
        End If

        'Réinitialisation de la structure dans laquelle charger l'ordonnance
        S_BCB_NouvelleOrdonnance(OrdoDestination)

        'Ouverture de la table des lignes de l'ordonnance
        rs = baseordo.OpenRecordset("select * from S_LigneOrdo where idordo = " & IdOrdoStruct & " order by numero", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        If Not rs.EOF Then
            ' Starting at -1 lets the pre-increment put the first kept line at index 0,
            ' overwriting the default element left by the reset.
            NoLigne = -1
            OrdoDestination.IdOrdo = IdOrdoStruct
        Else
            rs.Close()
            Return False
        End If

        ' If every line is dropped, the function still returns True with IdOrdo set, and the array
        ' keeps its single default element.
        While Not rs.EOF

            'On ouvre les posologies associées à la ligne d'ordonnance
            rs2 = baseordo.OpenRecordset("select * from BCB_Type_Posologie where idordo = " & IdOrdoStruct & " and idligneordo = " & rs.Fields("id").Value & " order by typeligne", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            rs3 = baseordo.OpenRecordset("select * from BCB_Type_PosoDec where idordo = " & IdOrdoStruct & " and idligneordo = " & rs.Fields("id").Value & " order by typeligne", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

            'Si pas de type poso ni de type posodec,alors tout le traitement BCB pour cette ligne a été perdu

            If rs2.EOF And rs3.EOF Then

                ' AffichageCrespUnique limits the warning to one message per load, however many
                ' lines are affected.
                If Not AffichageCrespUnique Then
                    MsgBox("Les informations BCB de cette ordonnance n'ont pas été sauvegardées correctement." & vbCrLf & _
                    "Certaines lignes seront traitées comme des lignes manuelles.", MsgBoxStyle.Critical, S_BCB_TITRE)
                    AffichageCrespUnique = True
                End If

                'Invalidation des données BCB de la ligne
                rs.Edit()
                rs.Fields("BDM").Value = ""
                rs.Update(1)

            Else

                NoLigne = NoLigne + 1
                ' Indices follow kept lines, not database rows. With lines A, B and C where B has
                ' no posology rows, A goes to index 0 and C to index 1.
                ReDim Preserve OrdoDestination.BCB_LigneOrdonnance(NoLigne)

                OrdoDestination.BCB_LigneOrdonnance(NoLigne).idLigneOrdo = rs.Fields("id").Value
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).TypeCode = videsinull(rs.Fields("TypeCode"))
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).Code = videsinull(rs.Fields("Code"))

                OrdoDestination.BCB_LigneOrdonnance(NoLigne).Libelle = videsinull(rs.Fields("Libelle"))
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).Posologie = videsinull(rs.Fields("Posologie"))
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).Presentation = videsinull(rs.Fields("Presentation"))
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).NombreUP = videsinull(rs.Fields("NombreUP"))
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).NbRenouv = videsinull(rs.Fields("NbRenouv"))
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).prix = zerosinullSng(rs.Fields("Prix"))
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).TexteRTFOrigine = videsinull(rs.Fields("RTFOrigine"))
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).MotifNonSubstitution = videsinull(rs.Fields("MotifNonSubstitution"))
                ' These flag fields are read without null handling, unlike the text fields wrapped
                ' in videsinull.
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).RTU = rs.Fields("RTU").Value
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).TrtAntiBio = rs.Fields("TrtAntiBio").Value
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).HAMM = rs.Fields("HAMM").Value
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).MEX = rs.Fields("MEX").Value
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).NonRemb = rs.Fields("NonRemb").Value
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).codeLPP = videsinull(rs.Fields("codeLPP"))
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).libelleLPP = videsinull(rs.Fields("libelleLPP"))
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).HN = rs.Fields("HN").Value

                'Recupération de la date de début de traitement 
                OrdoDestination.BCB_LigneOrdonnance(NoLigne).dateDebut = rs.Fields("datedebut").Value

                ' The HAS-related columns are read only when modeHAS is on; otherwise those
                ' members keep their reset values.
                If modeHAS Then
                    OrdoDestination.BCB_LigneOrdonnance(NoLigne).AAC = rs.Fields("AAC").Value
                    OrdoDestination.BCB_LigneOrdonnance(NoLigne).BIO = rs.Fields("BIO").Value
                    OrdoDestination.BCB_LigneOrdonnance(NoLigne).PRO = rs.Fields("PRO").Value
                    OrdoDestination.BCB_LigneOrdonnance(NoLigne).AAP = rs.Fields("AAP").Value
                    OrdoDestination.BCB_LigneOrdonnance(NoLigne).ABS = rs.Fields("ABS").Value
                    OrdoDestination.BCB_LigneOrdonnance(NoLigne).PR = rs.Fields("PR").Value
                End If


                While rs2.EOF = False

                    ' typeligne 0 fills the reference posology and any other value fills the
                    ' entered one. If several rows share a type, the last one read wins.
                    If rs2.Fields("typeligne").Value = 0 Then
                        OrdoDestination.BCB_LigneOrdonnance(NoLigne).PosoReference = ChargerTypePoso(rs2)
                        ' ChargerTypePoso leaves Code_CIP unset when the column is null, so the
                        ' line's own code column is used instead.
                        If OrdoDestination.BCB_LigneOrdonnance(NoLigne).PosoReference.Code_CIP Is Nothing Then

                            OrdoDestination.BCB_LigneOrdonnance(NoLigne).PosoReference.Code_CIP = videsinull(rs.Fields("code"))
                            'Code de 13 caractères, conversion en 7 caractères
                            If OrdoDestination.BCB_LigneOrdonnance(NoLigne).PosoReference.Code_CIP.Length = 13 Then
                                ' The conversion writes into a buffer pre-filled with 255 spaces.
                                ' S_BCB_resultattostring is then applied to it before the result
                                ' replaces the 13-character code.
                                Dim cip7 As String = Space(255)
                                bcb.CIP13_CIP_Bcb(OrdoDestination.BCB_LigneOrdonnance(NoLigne).PosoReference.Code_CIP, cip7)
                                S_BCB_resultattostring(cip7)
                                OrdoDestination.BCB_LigneOrdonnance(NoLigne).PosoReference.Code_CIP = cip7
                            End If

                        End If
                    Else
                        OrdoDestination.BCB_LigneOrdonnance(NoLigne).PosoSaisie = ChargerTypePoso(rs2)
                    End If
                    rs2.MoveNext()

                End While

                While rs3.EOF = False

                    If rs3.Fields("typeligne").Value = 0 Then
                        OrdoDestination.BCB_LigneOrdonnance(NoLigne).PosoDecReference = ChargerTypePosoDec(rs3)
                    Else
                        OrdoDestination.BCB_LigneOrdonnance(NoLigne).PosoDecSaisie = ChargerTypePosoDec(rs3)
                    End If
                    rs3.MoveNext()

                End While
            End If
            ' Both posology recordsets are closed on either branch, once per line.
            rs2.Close()
            rs3.Close()
            rs.MoveNext()

        End While

        rs.Close()

        Return True

    End Function

    ''' <summary>
    ''' Copies one BCB_Type_Posologie row into a structure. The first nineteen columns are assigned
    ''' directly. The last six are assigned only when not null, so a null leaves the member at its
    ''' default; for Code_CIP that default is Nothing, which the caller checks.
    ''' </summary>
    Private Function ChargerTypePoso(ByRef rs As DAO.Recordset) As bcb.Type_Posologie
        Dim S As bcb.Type_Posologie
        S.Quantite1 = rs.Fields("Quantite1").Value
        S.Quantite2 = rs.Fields("Quantite2").Value
        S.Code_Unite_De_Prise = rs.Fields("Code_Unite_De_Prise").Value
        S.Code_Unite_De_Prise2 = rs.Fields("Code_Unite_De_Prise2").Value
        S.P_Kg = rs.Fields("P_Kg").Value
        S.Adequation_UP1_UP2 = rs.Fields("Adequation_UP1_UP2").Value
        S.Combien1 = rs.Fields("Combien1").Value
        S.Combien2 = rs.Fields("Combien2").Value
        S.tous_les = rs.Fields("Tous_Les").Value
        S.Code_Duree1 = rs.Fields("Code_Duree1").Value
        S.Code_Moment = rs.Fields("Code_Moment").Value
        S.Pendant1 = rs.Fields("Pendant1").Value
        S.Pendant2 = rs.Fields("Pendant2").Value
        S.Code_Duree2 = rs.Fields("Code_Duree2").Value
        S.Maximum = rs.Fields("Maximum").Value
        S.Maximum_Pds = rs.Fields("Maximum_Pds").Value
        S.Code_Duree3 = rs.Fields("Code_Duree3").Value
        S.Code_Prise1 = rs.Fields("Code_Prise1").Value
        S.Code_Prise2 = rs.Fields("Code_Prise2").Value
        If Not IsDBNull(rs.Fields("Nombre_Unites").Value) Then S.Nombre_Unites = rs.Fields("Nombre_Unites").Value
        If Not IsDBNull(rs.Fields("Code_Posologie").Value) Then S.Code_Posologie = rs.Fields("Code_Posologie").Value
        If Not IsDBNull(rs.Fields("Code_CIP").Value) Then S.Code_CIP = rs.Fields("Code_CIP").Value
        If Not IsDBNull(rs.Fields("Terrain").Value) Then S.Terrain = videsinull(rs.Fields("Terrain"))
        If Not IsDBNull(rs.Fields("Code_Par").Value) Then S.Code_Par = videsinull(rs.Fields("Code_Par"))
        If Not IsDBNull(rs.Fields("Commentaire").Value) Then S.Commentaire = videsinull(rs.Fields("Commentaire"))
        Return S
    End Function

#End Region

End Module
