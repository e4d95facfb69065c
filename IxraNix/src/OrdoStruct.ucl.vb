' Saves a prescription held in OrdoStruct_Renamed to the S_Ordo, S_LigneOrdo and S_DonneeOrdo
' tables through DAO, and loads linked pathology entries and patient clinical data back into it.
' EnregistrerOrdonnance writes the header, deletes and re-adds every line, and passes the header's
' and each line's pathology array to EnregistrerPathologiesOrdonnance, where line id 0 stands for
' the prescription itself. The ids it assigns are pushed into the shared IdOrdoStruct,
' OrdoStruct_Renamed.id and BCB_Ordonnance, so the BCB prescription is saved only after the lines.
' ChargerPathologiesOrdonnance fills or extends a pathology array with the same 1-based layout,
' and its Ajoute and Supprime flags decide what a later save inserts, soft-deletes or updates.
Imports IxraNix.S_General
Imports IxraNix.S_BCB
Imports IxraNix.Mod_Patient
Imports IxraNix.Declaration
Imports Teleservices.fonctionsCommunes

Partial Friend Class OrdoStruct
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Saves the open prescription and returns True when it reaches the end; database errors reach
    ''' the caller as exceptions. With ModeOrdoType True it saves under IdOrdoType as a template
    ''' instead, and an IdOrdoType of 0 creates a new template row.
    ''' </summary>
    Function EnregistrerOrdonnance(Optional ByRef ModeOrdoType As Boolean = False, Optional ByRef IdOrdoType As Integer = 0) As Boolean
        Dim rs As DAO.Recordset
        Dim x, y, z As Integer

        ' Outside template mode a prescription must be linked to a simple prescription. If
        ' IdOrdoSimple is 0, the message is shown and End stops the whole application, so the
        ' caller never gets a return value.
        If Not ModeOrdoType And OrdoStruct_Renamed.IdOrdoSimple = 0 Then
            MsgBox("ERREUR : impossible d'enregistrer l'ordonnance si le numéro d'ordo simple associée n'est pas défini", vbCritical)
            End
        End If

        ' Called first, before the header or any line is written.
        ReporterModificationsDansBCB()

        ' -1 means no new id was taken. The id field is written only when Idnew is 0 or more, so
        ' an edited row keeps its id.
        Dim Idnew As Integer = -1
        Dim sauv_idpatient As Integer
        Dim sauv_id As Integer
        Dim sauv_idordobcb As Integer
        Dim sauv_ordotype As String = ""
        ' Template mode saves under the template id with type "TYPE"; the current ids and type are
        ' put back at the end, or before an exception from the header save is rethrown.
        If ModeOrdoType Then
            sauv_idpatient = IdOrdoStruct
            sauv_id = OrdoStruct_Renamed.id
            sauv_idordobcb = BCB_Ordonnance.IdOrdo
            sauv_ordotype = OrdoStruct_Renamed.TypeOrdo
            IdOrdoStruct = IdOrdoType
            OrdoStruct_Renamed.TypeOrdo = "TYPE"
        End If
        Try
            ' Zero means a new prescription. The id is the highest id plus one, e.g. highest id 41
            ' gives 42; an empty table gives 1.
            If IdOrdoStruct = 0 Then
                Idnew = S_ProchainId(db, "S_Ordo")
                rs = db.OpenRecordset("S_Ordo", DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
                rs.AddNew()
                Log("update 0 idnew = " & Idnew)
            Else
                ' In template mode this is the template id set above.
                rs = db.OpenRecordset("select * from S_Ordo where id = " & IdOrdoStruct, DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
                rs.Edit()
                Log("update 00")
            End If

            With OrdoStruct_Renamed
                If Idnew >= 0 Then rs.Fields("id").Value = Idnew
                rs.Fields("idpatient").Value = .IdPatient
                rs.Fields("idordosimple").Value = .IdOrdoSimple

                rs.Fields("dateordo").Value = .DateOrdo
                rs.Fields("consultant").Value = .consultant
                rs.Fields("prescripteur").Value = .Prescripteur
                rs.Fields("typeordo").Value = .TypeOrdo
                rs.Fields("libelle").Value = .Libelle
                rs.Fields("dnaiss").Value = .dnaiss
                rs.Fields("taille").Value = .taille
                rs.Fields("poids").Value = .poids
                rs.Fields("sexe").Value = .Sexe
                rs.Fields("allaitement").Value = .Allaitement
                rs.Fields("dateameno").Value = .DateAmeno
                rs.Fields("insuffisancehepatique").Value = .InsuffisanceHepatique
                rs.Fields("creatinine").Value = .Creatinine
                rs.Fields("controleBdM").Value = .ControleBDM
                rs.Fields("controleOK").Value = .ControleOK
                rs.Fields("datecontrole").Value = .DateControle
                ' A saved header is always marked as not deleted, so saving a prescription that
                ' was flagged deleted clears the flag.
                rs.Fields("supprime").Value = False
                rs.Fields("supprimepar").Value = ""
                rs.Fields("datesuppression").Value = 0
                rs.Fields("Urgence").Value = .Urgence
                rs.Fields("EstEnRapportAccident").Value = .EstEnRapportAccident
                rs.Fields("EstEnRapportPrev").Value = .EstEnRapportPrev
                ' Consent is taken from a shared variable, not from the prescription structure.
                rs.Fields("Consentement").Value = consentementConsultationEPrescription

                ' An empty pharmacy leaves the column as it was on an edited row, or at its
                ' default on a new one.
                If .pharmacie <> "" Then rs.Fields("pharmacie").Value = .pharmacie

                ' Outside SQL mode, and whenever an existing row is edited, the id is read from
                ' the row before Update. It is either the existing id or the Idnew written above.
                ' A new row in SQL mode gets its ids after the Try block instead.
                If Not g_SQL Or IdOrdoStruct <> 0 Then
                    IdOrdoStruct = rs.Fields("id").Value
                    OrdoStruct_Renamed.id = rs.Fields("id").Value
                    BCB_Ordonnance.IdOrdo = rs.Fields("id").Value
                End If

                rs.Update()
                rs.Close()
            End With
        Catch ex As Exception
            ' Only the header save is covered here. The log gets the message plus any inner
            ' message, and the template-mode state is restored before the rethrow. Failures in the
            ' line loop below propagate without that restore.
            Dim msg As String = ex.Message
            If ex.InnerException IsNot Nothing Then msg += vbCrLf + ex.InnerException.Message
            Log(msg)
            If ModeOrdoType Then
                IdOrdoStruct = sauv_idpatient
                OrdoStruct_Renamed.id = sauv_id
                BCB_Ordonnance.IdOrdo = sauv_idordobcb
                OrdoStruct_Renamed.TypeOrdo = sauv_ordotype
            End If
            Throw ex
        End Try
        Log("update 1")
        ' This completes the SQL-mode case skipped above. For example, an Idnew of 42 makes
        ' IdOrdoStruct, OrdoStruct_Renamed.id and BCB_Ordonnance.IdOrdo all 42.
        If g_SQL And IdOrdoStruct = 0 Then
            IdOrdoStruct = Idnew
            OrdoStruct_Renamed.id = Idnew
            BCB_Ordonnance.IdOrdo = Idnew
        End If

        ' Every stored line of this prescription is removed before the loop. Lines no longer in
        ' Lignes therefore disappear, and the others are written back below.
        db.Execute("delete from S_LigneOrdo where idordo = " & OrdoStruct_Renamed.id, Declaration.dbOptions)
        ' Prescription-level pathologies are saved with line id 0.
        EnregistrerPathologiesOrdonnance(OrdoStruct_Renamed.id, 0, OrdoStruct_Renamed.Pathologies, ModeOrdoType)

        Log("update 2")
        ' Lignes is 1-based with slot 0 unused, and an upper bound of 0 means there are no lines.
        ' Each line's Numero is reset to its index, so the numbers run from 1 to n without gaps.
        For x = 1 To UBound(OrdoStruct_Renamed.Lignes)
            With OrdoStruct_Renamed.Lignes(x)
                .Numero = x

                Idnew = -1
                ' The old line id is kept so the BCB line carrying it can be found and given the
                ' new id.
                Dim sauv_idLigneOrdo As Integer = .idLigneOrdo

                ' The delete above removed this prescription's lines, so this lookup comes back
                ' empty. The line is then appended with a fresh id from S_ProchainId.
                rs = db.OpenRecordset("select * from S_LigneOrdo where id = " & .idLigneOrdo & " and idordo = " & OrdoStruct_Renamed.id, DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
                If rs.EOF Then
                    rs.Close()
                    Idnew = S_ProchainId(db, "S_LigneOrdo")
                    rs = db.OpenRecordset("S_LigneOrdo", DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
                    rs.AddNew()
                    Log("update 3")
                Else
                    rs.Edit()
                    Log("update 4")
                End If

                If Idnew >= 0 Then rs.Fields("id").Value = Idnew
                rs.Fields("idpatient").Value = OrdoStruct_Renamed.IdPatient
                rs.Fields("idordo").Value = OrdoStruct_Renamed.id
                rs.Fields("numero").Value = .Numero
                rs.Fields("BdM").Value = .BDM
                rs.Fields("ald").Value = .ald
                rs.Fields("tlc").Value = .TLC
                ' TypeCode is cut to its first 10 characters before storage; shorter values pass
                ' unchanged.
                rs.Fields("typecode").Value = Strings.Left(.TypeCode, 10)
                rs.Fields("code").Value = .Code
                rs.Fields("libelle").Value = .Libelle
                rs.Fields("posologie").Value = .Posologie
                rs.Fields("commentaire").Value = .Commentaire
                rs.Fields("presentation").Value = .Presentation
                rs.Fields("nombreUP").Value = .NombreUP
                rs.Fields("prix").Value = .prix
                rs.Fields("datedebut").Value = .DateDebut
                rs.Fields("duree").Value = .duree
                rs.Fields("duree_en").Value = .Duree_En
                rs.Fields("datefin").Value = .DateFin
                rs.Fields("renouvelle").Value = .Renouvelle
                rs.Fields("RTForigine").Value = .RTForigine
                rs.Fields("renouvellepar").Value = .RenouvellePar
                rs.Fields("daterenouvellement").Value = .DateRenouvellement
                rs.Fields("supprime").Value = .Supprime
                rs.Fields("supprimepar").Value = .SupprimePar
                rs.Fields("datesuppression").Value = .DateSuppression
                rs.Fields("Information").Value = .Information_Renamed
                rs.Fields("NbRenouv").Value = .NbRenouv
                rs.Fields("MotifNonSubstitution").Value = .MotifNonSubstitution
                rs.Fields("PosoManu").Value = .PosoManu
                rs.Fields("RTU").Value = .RTU
                rs.Fields("TrtAntiBio").Value = .TrtAntiBio
                rs.Fields("HAMM").Value = .HAMM
                rs.Fields("MEX").Value = .MEX
                rs.Fields("NonRemb").Value = .NonRemb
                rs.Fields("HN").Value = .HN
                rs.Fields("codeLPP").Value = .codeLPP
                If .libelleLPP <> "" Then rs.Fields("libelleLPP").Value = .libelleLPP
                rs.Fields("AAC").Value = .AAC
                rs.Fields("BIO").Value = .BIO
                rs.Fields("PRO").Value = .PRO
                rs.Fields("AAP").Value = .AAP
                rs.Fields("ABS").Value = .ABS
                rs.Fields("PR").Value = .PR

                ' Outside SQL mode the id is known before Update. The first BCB line whose id
                ' equals the old one is repointed, and the in-memory line takes the new id.
                If Not g_SQL Then
                    If .BDM = "BCB" Then
                        For y = 0 To UBound(BCB_Ordonnance.BCB_LigneOrdonnance)
                            If BCB_Ordonnance.BCB_LigneOrdonnance(y).idLigneOrdo = sauv_idLigneOrdo Then
                                BCB_Ordonnance.BCB_LigneOrdonnance(y).idLigneOrdo = rs.Fields("id").Value
                                Exit For
                            End If
                        Next
                    End If
                    .idLigneOrdo = rs.Fields("id").Value
                End If
                Log("update 5")
                rs.Update()
                rs.Close()
                Log("update 6")

                ' In SQL mode the saved row is read back by patient, prescription and number. That
                ' combination is unique because the numbers were just reset to 1 to n and the
                ' older rows were deleted.
                If g_SQL Then
                    rs = db.OpenRecordset("select * from S_LigneOrdo where idpatient = " & OrdoStruct_Renamed.IdPatient & " and idordo = " & OrdoStruct_Renamed.id & " and numero = " & .Numero & " order by idpatient ", DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)

                    If .BDM = "BCB" Then
                        For y = 0 To UBound(BCB_Ordonnance.BCB_LigneOrdonnance)
                            If BCB_Ordonnance.BCB_LigneOrdonnance(y).idLigneOrdo = sauv_idLigneOrdo Then
                                BCB_Ordonnance.BCB_LigneOrdonnance(y).idLigneOrdo = rs.Fields("id").Value
                                Exit For
                            End If
                        Next
                    End If
                    ' The in-memory line takes the id read back, so the pathology save below links
                    ' to the stored row.
                    .idLigneOrdo = rs.Fields("id").Value
                    rs.Close()
                End If

                ' Permet de recopier les pathologies associées à la ligne
                If UBound(.Pathologies) = 0 And .Libelle <> "" Then
                    ' The line has no pathologies of its own but has a label, so it takes a copy
                    ' of the prescription-level list. Each entry from index 1 up is flagged
                    ' Ajoute, so the save below inserts it as a new row for this line.
                    .Pathologies = CType(OrdoStruct_Renamed.Pathologies.Clone(), T_DonneeStruct())
                    For z = 1 To UBound(.Pathologies)
                        .Pathologies(z).Ajoute = True
                    Next
                End If
                ' Saved under the line's final id. For entries not flagged Ajoute, the update in
                ' EnregistrerPathologiesOrdonnance also moves them to this id.
                EnregistrerPathologiesOrdonnance(OrdoStruct_Renamed.id, .idLigneOrdo, .Pathologies, ModeOrdoType)
            End With
        Next
        OrdonnanceEnCours.TypeOrdo = g_OrdoTypeEncours
        ' Saved after the loop so the BCB lines carry the repointed line ids.
        S_BCB.S_BCB_SauverOrdonnance(db, BCB_Ordonnance)
        ' Renewals are handled last, once all ids are final.
        EnregistrerRenouvellements()

        ' Template mode puts back the ids and type saved on entry, so the open prescription is
        ' left as it was.
        If ModeOrdoType Then
            IdOrdoStruct = sauv_idpatient
            OrdoStruct_Renamed.id = sauv_id
            BCB_Ordonnance.IdOrdo = sauv_idordobcb
            OrdoStruct_Renamed.TypeOrdo = sauv_ordotype
        End If

        Return True
    End Function
    ''' <summary>
    ''' Writes one pathology array for the prescription (idLigneOrdo 0) or for one line. Template
    ''' mode wipes the rows for that pair and inserts each entry not flagged Supprime, keeping its
    ''' current Numero. Otherwise entries are renumbered to their index and handled by flag:
    ''' Supprime with a stored id is soft-deleted, and Supprime without one is skipped. Ajoute is
    ''' inserted, and any other entry is updated with its new number and line id.
    ''' </summary>
    Private Sub EnregistrerPathologiesOrdonnance(ByRef IdOrdo As Integer, ByRef idLigneOrdo As Integer, ByRef Donnees() As T_DonneeStruct, Optional ByRef ModeOrdoType As Boolean = False)
        Dim rs As DAO.Recordset
        Dim x As Integer
        Dim sql As String

        If ModeOrdoType Then
            sql = "delete from S_DonneeOrdo where idordo = " & IdOrdo & " and Idligneordo = " & idLigneOrdo
            db.Execute(sql, Declaration.dbOptions)
            For x = 1 To UBound(Donnees)
                With Donnees(x)
                    If Not .Supprime Then
                        ' The recordset is opened only to append a row with AddNew; the id field
                        ' is not set here.
                        sql = "select * from S_DonneeOrdo where id = 0"
                        rs = db.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
                        rs.AddNew()
                        rs.Fields("idordo").Value = IdOrdo
                        rs.Fields("idligneordo").Value = idLigneOrdo
                        rs.Fields("iddictionnaire").Value = .IdDico
                        rs.Fields("numero").Value = .Numero
                        rs.Fields("ajoutepar").Value = consultant
                        rs.Fields("dateajout").Value = Now
                        rs.Fields("supprime").Value = False
                        rs.Fields("supprimepar").Value = ""
                        ' A live entry has no deletion date and stores DBNull, whereas the header
                        ' stores 0.
                        rs.Fields("datesuppression").Value = DBNull.Value
                        rs.Update()
                        rs.Close()
                    End If
                End With
            Next
        Else
            For x = 1 To UBound(Donnees)
                With Donnees(x)
                    .Numero = x
                    If .Supprime Then
                        If .IdDonnee <> 0 Then
                            ' Soft delete: the row stays, flagged with who deleted it and when.
                            ' Apostrophes in consultant are doubled, so l'équipe becomes
                            ' l''équipe. The time is written as an Access #MM/dd/yyyy HH:mm:ss#
                            ' literal.
                            sql = "UPDATE S_DonneeOrdo " & _
                                "set supprime=true, supprimepar = '" & Replace(consultant, "'", "''") & "', datesuppression = #" & Now.ToString("MM/dd/yyyy HH:mm:ss") & "# " & _
                                "where id = " & .IdDonnee
                            db.Execute(sql, Declaration.dbOptions)
                        End If
                    Else
                        If .Ajoute Then
                            sql = "select * from S_DonneeOrdo where id = 0"
                            rs = db.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
                            rs.AddNew()
                            rs.Fields("idordo").Value = IdOrdo
                            rs.Fields("idligneordo").Value = idLigneOrdo
                            rs.Fields("iddictionnaire").Value = .IdDico
                            rs.Fields("numero").Value = .Numero
                            rs.Fields("ajoutepar").Value = consultant
                            rs.Fields("dateajout").Value = Now
                            rs.Fields("supprime").Value = False
                            rs.Fields("supprimepar").Value = ""
                            rs.Fields("datesuppression").Value = DBNull.Value
                            rs.Update()
                            rs.Close()
                        Else
                            ' Existing entries get their new position and the caller's line id.
                            ' This keeps them attached to a line that was re-added under a new id.
                            sql = "UPDATE S_DonneeOrdo " & _
                                "set numero = " & .Numero & " , idligneordo = " & idLigneOrdo & " " & _
                                "where id = " & .IdDonnee
                            db.Execute(sql, Declaration.dbOptions)
                        End If
                    End If
                End With
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reads the non-deleted S_DonneeOrdo rows for one prescription and line, joined to
    ''' S_Dictionnaire for type, code and label, sorted by type and then number. With
    ''' AjouterAuTableau False, the array is reset to the unused slot 0 and each row is appended as
    ''' already stored (Ajoute False). With True, the array is kept and rows whose idDonnee is
    ''' already present are skipped. The rest are appended with Ajoute True, so the next save
    ''' inserts them as new rows.
    ''' </summary>
    Private Sub ChargerPathologiesOrdonnance(ByRef IdOrdo As Integer, ByRef idLigneOrdo As Integer, ByRef Donnees() As T_DonneeStruct, ByRef AjouterAuTableau As Boolean)
        Dim rs As DAO.Recordset
        Dim x As Integer
        Dim sql As String = ""
        Dim Trouve As Boolean

        If AjouterAuTableau = False Then ReDim Donnees(0)

        sql = "SELECT DISTINCTROW S_DonneeOrdo.id AS idDonnee, S_DonneeOrdo.iddictionnaire AS idDico, S_Dictionnaire.type, S_DonneeOrdo.numero, S_Dictionnaire.BdM, S_Dictionnaire.classification, S_Dictionnaire.code, S_Dictionnaire.libelle " & _
            "FROM S_DonneeOrdo LEFT JOIN S_Dictionnaire ON S_DonneeOrdo.iddictionnaire = S_Dictionnaire.id " & _
            "Where (((S_DonneeOrdo.IdOrdo) = " & IdOrdo & ") And ((S_DonneeOrdo.IdLigneOrdo) = " & idLigneOrdo & ") And ((S_DonneeOrdo.Supprime) = False)) " & _
            "ORDER BY S_Dictionnaire.type, S_DonneeOrdo.numero;"

        rs = db.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
        Do While rs.EOF = False
            If AjouterAuTableau Then
                Trouve = False
                For x = 1 To UBound(Donnees)
                    With Donnees(x)
                        If .IdDonnee = rs.Fields("idDonnee").Value Then
                            Trouve = True
                            Exit For
                        End If
                    End With
                Next
            Else
                Trouve = False
            End If

            If Not Trouve Then
                ' The array grows by one slot for each appended row, keeping the existing entries.
                ReDim Preserve Donnees(UBound(Donnees) + 1)
                With Donnees(UBound(Donnees))
                    .IdDonnee = rs.Fields("idDonnee").Value
                    .IdDico = rs.Fields("idDico").Value
                    .Type = rs.Fields("Type").Value
                    .Numero = rs.Fields("Numero").Value
                    .BDM = rs.Fields("BDM").Value
                    .Classification = rs.Fields("Classification").Value
                    .Code = rs.Fields("Code").Value
                    .Libelle = rs.Fields("Libelle").Value
                    If AjouterAuTableau Then
                        .Ajoute = True
                        .Supprime = False
                    Else
                        .Ajoute = False
                        .Supprime = False
                    End If
                End With
            End If

            rs.MoveNext()
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Copies dnaiss, taille, poids, sexe, allaitement, dateameno, insuffisancehepatique and
    ''' creatinine from the patient row with identifiant id into OrdoStruct_Renamed. An unknown id
    ''' shows an error and leaves those fields untouched.
    ''' </summary>
    Private Sub ChargerDonneesPatientEnCours(ByRef id As Integer)
        Dim rs As DAO.Recordset
        Dim sql As String

        sql = "select * from patient where identifiant = " & id

        rs = db.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)

        If rs.EOF Then
            MsgBox("Numéro de patient invalide dans ChargerOrdonnance OrdoStruct", vbCritical)
        Else
            rs.Edit()

            OrdoStruct_Renamed.dnaiss = videsinulldate(rs.Fields("dnaiss"))
            OrdoStruct_Renamed.taille = videsinull(rs.Fields("taille"))
            OrdoStruct_Renamed.poids = videsinull(rs.Fields("poids"))
            OrdoStruct_Renamed.Sexe = videsinull(rs.Fields("sexe"))
            OrdoStruct_Renamed.Allaitement = videsinull(rs.Fields("allaitement"))
            OrdoStruct_Renamed.DateAmeno = videsinulldate(rs.Fields("dateameno"))
            ' A null insuffisancehepatique becomes an empty string directly. The other columns go
            ' through videsinull or videsinulldate.
            If IsDBNull(rs.Fields("insuffisancehepatique").Value) Then
                OrdoStruct_Renamed.InsuffisanceHepatique = ""
            Else
                OrdoStruct_Renamed.InsuffisanceHepatique = videsinull(rs.Fields("insuffisancehepatique"))
            End If

            OrdoStruct_Renamed.Creatinine = videsinull(rs.Fields("creatinine"))

            rs.Close()
        End If
    End Sub

End Class
