' Keeps the database schema current by checking for columns and tables. It mostly passes a table,
' a column name, a DAO type and a size to CheckChamp on the main database, mydb. When
' checkFieldExist reports a column missing, it creates that column directly through DAO TableDef
' objects. It also reads a second database path from an INI file, opens that database according to
' g_SQL, checks columns on its "historique" table and closes it. Every step runs in a fixed order
' inside one Try, so the first exception skips all later steps.
Imports DAO
Imports DMPPC2
Imports System.IO
Imports System.ServiceModel
Imports System.Text.Json
Imports Teleservices.BaseUtil
Imports Teleservices.FonctionsBiologieFISI
Imports Teleservices.FonctionsCommunesIxraNixTeltarex
Imports Teleservices.FonctionsConsultation
Imports Teleservices.FonctionsDMP2016
Imports Teleservices.FonctionsDocuments
Imports Teleservices.FonctionsDossierAXIS
Imports Teleservices.FonctionsDossierPatient
Imports Teleservices.FonctionsDossierPatientFISI
Imports Teleservices.FonctionsGED
Imports Teleservices.FonctionsHPRIM
Imports Teleservices.FonctionsListePatientFISI
Imports Teleservices.FonctionsMedicaments
Imports Teleservices.FonctionsMotifs
Imports Teleservices.ParamGeneraux
Imports Teleservices.PublicFonctionsServeur
Imports Teleservices.PublicFonctionsSMTP
Imports Teleservices.PublicFonctionsTeleServices
Imports Teleservices.PublicMetier
Imports Teleservices.SndLibraryFISI
Imports Teleservices.ToolsTeleservices
Imports Teleservices.TransfertStringGridExcel
Imports Teleservices.UpgradeSupport
Imports Teleservices.UpgradeSupport.DAO
Imports Teleservices.gereBaseSql
Imports Teleservices.gereBaseSqlFISIModule
Imports Teleservices.outils
Imports Teleservices.structures_publiques_generalesVB
Imports Teleservices.xmlUtilities
Imports IxraNix.ClipTools
Imports Teleservices

Partial Module Function_Renamed

    ''' <summary>
    ''' Returns nothing and never throws to the caller; on failure the steps already done stay
    ''' applied and a message box reports the error.
    ''' </summary>
    Public Sub creerChampsBase()
        Try

            checkChampsCommunsTeltarexIxraNix(mydb)

            CheckChamp(mydb, "S_DonneePatient", "etat", DAO.DataTypeEnum.dbText, 100)
            CheckChamp(mydb, "S_DonneePatient", "commentaire", DAO.DataTypeEnum.dbText, 255)
            CheckChamp(mydb, "patient", "dateAllait", DAO.DataTypeEnum.dbDate, 255)

            ' When ordotype is absent, CreerTableOrdoType is called and the identuser check is
            ' skipped; only an existing ordotype table gets identuser checked here.
            If Not checkExistTable(Declaration.mydb, "ordotype", structures_publiques_generales.g_SQL) Then
                CreerTableOrdoType()
            Else
                CheckChamp(mydb, "ordotype", "identuser", DAO.DataTypeEnum.dbLong, 255)
            End If

            CheckChamp(mydb, "patient", "auto_trans_MSS_pat", DAO.DataTypeEnum.dbBoolean, 255)
            CheckChamp(mydb, "patient", "auto_trans_MSS_med", DAO.DataTypeEnum.dbBoolean, 255)

            ' rpps is built by hand as an optional 12-character text field with an empty default.
            ' Fields.Refresh before Append and TableDefs.Refresh afterwards make the DAO
            ' collections reflect the current schema.
            If Not checkFieldExist("rpps", "utilisateurs", Declaration.mydb) Then
                Dim tbl As TableDef
                Dim fld As Field

                tbl = Declaration.mydb.TableDefs.Item("utilisateurs")

                fld = tbl.CreateField("rpps", , )
                fld.Type = DataTypeEnum.dbText
                fld.Size = 12
                fld.Required = False
                fld.DefaultValue = ""
                tbl.Fields.Refresh()
                tbl.Fields.Append(fld)
                Declaration.mydb.TableDefs.Refresh()
            End If

            ' Same pattern as rpps, with a 9-character limit for am.
            If Not checkFieldExist("am", "utilisateurs", Declaration.mydb) Then
                Dim tbl As TableDef
                Dim fld As Field

                tbl = Declaration.mydb.TableDefs.Item("utilisateurs")

                fld = tbl.CreateField("am", , )
                fld.Type = DataTypeEnum.dbText
                fld.Size = 9
                fld.Required = False
                fld.DefaultValue = ""
                tbl.Fields.Refresh()
                tbl.Fields.Append(fld)
                Declaration.mydb.TableDefs.Refresh()
            End If

            Dim libelleBase As String
            libelleBase = ""
            ' The buffer is padded to 255 spaces because GetPrivateProfileString writes into the
            ' supplied string up to the given size. Its return value is the number of characters
            ' copied, so a 20-character path returns 20 and Left keeps just those 20.
            libelleBase = Space(255)
            Dim longueurChaine As Integer
            longueurChaine = DeclareCS32.GetPrivateProfileString("database", "chemin", "", libelleBase, 255, Teleservices.structures_publiques_generalesVB.teleservices_dossier_patient.getConfigIniHPrim())

            Dim NomBase As String
            NomBase = Left(libelleBase, longueurChaine)

            ' The LOINC database path is always the application directory plus loincFR.mdb,
            ' whatever the INI file holds.
            Teleservices.structures_publiques_generalesVB.NomCompletBaseLoinc = My.Application.Info.DirectoryPath & "\loincFR.mdb"
            ' A configured path ending in "bd" that contains kermed.mdb becomes, for example,
            ' "C:\x\bd\kermed.mdb". File.Exists is false for a folder, so a "bd" folder without
            ' that file leaves mydbBioloInterne as Nothing and skips the historique checks.
            If Right(NomBase, 2) = "bd" Then
                If Dir(NomBase & "\kermed.mdb") <> "" Then
                    NomBase = NomBase & "\kermed.mdb"
                End If
            End If
            Dim mydbBioloInterne As DAO.Database
            mydbBioloInterne = Nothing
            If System.IO.File.Exists(NomBase) Then
                ' g_SQL chooses between connecterSQL and a DAO file open. For OpenDatabase, the
                ' two False arguments mean non-exclusive and not read-only.
                If structures_publiques_generales.g_SQL Then
                    mydbBioloInterne = connecterSQL(NomBase, False, False)
                Else
                    mydbBioloInterne = UpgradeSupport.DAODBEngine_definst.OpenDatabase(NomBase, False, False)
                End If
            End If
            If mydbBioloInterne IsNot Nothing Then
                ' Finally closes the second database even when a CheckChamp call fails; the
                ' exception then still reaches the outer Catch.
                Try
                    CheckChamp(mydbBioloInterne, "historique", "id", DAO.DataTypeEnum.dbText, 64)
                    CheckChamp(mydbBioloInterne, "historique", "criticite", DAO.DataTypeEnum.dbByte, 255)
                    CheckChamp(mydbBioloInterne, "historique", "type", DAO.DataTypeEnum.dbText, 64)
                    CheckChamp(mydbBioloInterne, "historique", "commentaires", DAO.DataTypeEnum.dbMemo, 255)
                    CheckChamp(mydbBioloInterne, "historique", "uuid", DAO.DataTypeEnum.dbText, 128)
                    CheckChamp(mydbBioloInterne, "historique", "date_maj", DAO.DataTypeEnum.dbDate, 255)
                    CheckChamp(mydbBioloInterne, "historique", "contenu", DAO.DataTypeEnum.dbMemo, 255)
                Finally
                    mydbBioloInterne.Close()
                End Try
            End If

            CheckChamp(Declaration.mydb, "courrierType", "typeDoc", DAO.DataTypeEnum.dbText, 20)
            CheckChamp(Declaration.mydb, "courrier", "typeDoc", DAO.DataTypeEnum.dbText, 20)
            CheckChamp(Declaration.mydb, "courrier", "destinataires", DAO.DataTypeEnum.dbMemo, 255)
            CheckChamp(Declaration.mydb, "confrere", "identifiant", DAO.DataTypeEnum.dbText, 20)
            CheckChamp(Declaration.mydb, "BioLigneExamen", "id_lign_ex_liee", DAO.DataTypeEnum.dbLong, 255)
            CheckChamp(Declaration.mydb, "BioLigneExamen", "code_loinc", DAO.DataTypeEnum.dbText, 8)
            ' identepresc uses the same hand-built pattern as rpps, with an 18-character limit.
            If Not checkFieldExist("identepresc", "ordonnance", Declaration.mydb) Then
                Dim tbl As TableDef
                Dim fld As Field

                tbl = Declaration.mydb.TableDefs.Item("ordonnance")

                fld = tbl.CreateField("identepresc", , )
                fld.Type = DataTypeEnum.dbText
                fld.Size = 18
                fld.Required = False
                fld.DefaultValue = ""
                tbl.Fields.Refresh()
                tbl.Fields.Append(fld)
                Declaration.mydb.TableDefs.Refresh()
            End If
            Call Ajout_champs_S_Ordo()
            Call Ajout_champs_LigneOrdo()
            ' Each pass adds the index as a suffix, giving codeALD1 to codeALD3, codeCIM1 to
            ' codeCIM3, debALD1 to debALD3 and finALD1 to finALD3 on tld, twelve checks in all.
            For i As Integer = 1 To 3
                CheckChamp(Declaration.mydb, "tld", "codeALD" & i, DAO.DataTypeEnum.dbText, 20)
                CheckChamp(Declaration.mydb, "tld", "codeCIM" & i, DAO.DataTypeEnum.dbText, 20)
                CheckChamp(Declaration.mydb, "tld", "debALD" & i, DAO.DataTypeEnum.dbDate, 255)
                CheckChamp(Declaration.mydb, "tld", "finALD" & i, DAO.DataTypeEnum.dbDate, 255)
            Next

        Catch ex As System.Exception
            ' The message and stack trace are shown without rethrowing, so the caller continues as
            ' if the schema update had finished.
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub

End Module
