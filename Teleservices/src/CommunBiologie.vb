' Moves biology exam lines between the exam database table BioLigneExamen, variables read from a
' CDA file, and form controls. A type_biologie is one displayed line: its variable keeps the
' label, the LOINC code and a list of unit variants, and indexParcoursLie picks the variant being
' shown. On load, rows read in id order are grouped so that each head row opens a line and each
' linked row is added to the last head. Both save routines delete every row of the exam and
' rewrite them inside one DAO engine transaction, rolling back on an exception. LOINC lookups
' share db_Loinc, which is opened on first use. With Option Compare Text, string "=" and "<>"
' comparisons here ignore case.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Module CommunBiologie
    ''' <summary>
    ''' Bound of Item: both the VBFixedArray attribute and ReDim Item(10) give indices 0 to 10, and
    ''' the code below fills from index 1.
    ''' </summary>
    Public Const nb_item_max_biologie As Short = 10

    Public Const color_noir As String = "0"

    Public Const color_rouge As String = "1"

    Public Const color_blanc As String = "7"

    Public Const color_gris As String = "9"

    ''' <summary>
    ''' OLE colour table indexed by Val of a one-character colour code in init_saisie and
    ''' maj_masque_champ_interne. Its 21 entries are filled elsewhere.
    ''' </summary>
    Public color8(0 To 20) As Integer

    Public Class type_biologie

        ''' <summary>
        ''' id_lign_ex of the head row this line was loaded from.
        ''' </summary>
        Public IdLigneEx As Integer


        ' correspond à lui-même si je n'ai pas de type
        Public IdExType As Integer

        Public num_var_ext As Integer

        ''' <summary>
        ''' One-character colour code, used as an index into color8 through Val. init_saisie keeps
        ''' the value when it equals color_gris.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedString(1)>
        Public couleur() As Char

        ''' <summary>
        ''' When above 0, init_saisie reads Item(iIndex) as a colour character followed by the value
        ''' text.
        ''' </summary>
        Public iIndex As Short

        Public Comment As String

        Public Etat As String

        Public id_exam As Integer

        ''' <summary>
        ''' Index into variable.uniteVariable of the variant that is shown. It stays 0 (the head
        ''' row) unless a later variant matches the stored preferred unit.
        ''' </summary>
        Public indexParcoursLie As Short

        ''' <summary>
        ''' Number of Item slots filled by maj_var_interne: 0 for text forms, 2 for numeric bounds,
        ''' or the count read from param1 for lists.
        ''' </summary>
        Public nbitem As Short

        ' Parfois j'ai besoin d'une variable type
        ' code loinc + unite loinc (|liste de tous les libelles faisant
        ' référence au couple code loinc + unité loinc
        Public variable As DMPLibrary.Tools.CDAReader.var_biologie


        ' couleur du libelle dans le cas des variables type de version 10
        Public couleurLibelle As Char


        <VBFixedArray(nb_item_max_biologie)>
        Public Item() As String

        ''' <summary>
        ''' Must run after New, before any other use, because variable and Item start as Nothing and
        ''' every helper below indexes them.
        ''' </summary>
        Public Sub Initialize()
            indexParcoursLie = 0
            variable = New DMPLibrary.Tools.CDAReader.var_biologie()
            variable.uniteVariable = New List(Of DMPLibrary.Tools.CDAReader.uneUniteVariable)
            ReDim Item(nb_item_max_biologie)

        End Sub

    End Class
    ''' <summary>
    ''' Builds a line head from the current record without moving the cursor. The value, unit and
    ''' bounds of the same row are read separately by ChargeUniteTypeBiologieDeRS. IdExType is set
    ''' to 1, so maj_masque_champ_interne shows the label rather than the "-" placeholder.
    ''' </summary>
    Public Function ChargeTypeBiologieDeRS(ByRef BioPs As DAO.Recordset) As type_biologie


        Dim retVal As New type_biologie
        retVal.Initialize()
        retVal.IdExType = 1
        retVal.variable.libelleVariable = videsinull(BioPs.Fields("libelle_lign_ex"))
        retVal.variable.codeVariable = videsinull(BioPs.Fields("code_loinc"))
        retVal.couleur = CType("", Char())
        retVal.iIndex = 0
        retVal.Comment = videsinull(BioPs.Fields("comment_lign_ex"))
        retVal.indexParcoursLie = 0
        retVal.IdLigneEx = BioPs.Fields("id_lign_ex").Value
        retVal.Etat = "R"
        Return retVal
    End Function
    ''' <summary>
    ''' Turns decimal points into commas in the value and both bounds, for example "5.4" becomes
    ''' "5,4". The unit is copied as is, and numForme is left at 0 for the caller to overwrite.
    ''' </summary>
    Public Function ChargeUniteTypeBiologieDeRS(ByRef BioPs As DAO.Recordset) As DMPLibrary.Tools.CDAReader.uneUniteVariable

        Dim retVal As New DMPLibrary.Tools.CDAReader.uneUniteVariable
        retVal.numForme = 0
        retVal.valeurVariable = videsinull(BioPs.Fields("valeur_lign_ex")).Replace(".", ",")
        retVal.uniteVariable = videsinull(BioPs.Fields("unite_lign_ex"))
        retVal.lowRef = videsinull(BioPs.Fields("min_lign_ex")).Replace(".", ",")
        retVal.highRef = videsinull(BioPs.Fields("max_lign_ex")).Replace(".", ",")
        Return retVal

    End Function

    ''' <summary>
    ''' Returns FacteurConversion only when the first CorrespLoincUnite row for the origin code
    ''' names the target code as its correspondent. An unknown origin or a different target gives 0.
    ''' </summary>
    Public Function getFacteurDeConversion(ByVal codeLoincOrigine As String, ByVal codeLoincCible As String) As Double
        ' db_Loinc is opened once by whichever lookup runs first, then reused by all of them.
        If db_Loinc Is Nothing Then

            db_Loinc = DAODBEngine_definst.OpenDatabase(NomCompletBaseLoinc)

        End If
        ' Single quotes are doubled so the code stays inside the SQL literal, for example O'x
        ' becomes O''x.
        Dim rs As DAO.Recordset = db_Loinc.OpenRecordset("select * from CorrespLoincUnite where CodeLOINC = '" & Replace(codeLoincOrigine, "'", "''") & "'")
        If Not rs.EOF Then
            If videsinull(rs.Fields("CodeLoincCorresp")) = codeLoincCible Then
                getFacteurDeConversion = videsinull(rs.Fields("FacteurConversion"))
            Else
                getFacteurDeConversion = 0
            End If
        Else
            getFacteurDeConversion = 0
        End If
        rs.Close()
        rs = Nothing

    End Function
    ''' <summary>
    ''' Comparabilite of the first CorrespLoincUnite row for the code, or "" when the code has no
    ''' row.
    ''' </summary>
    Public Function getComparabiliteUnite(ByVal codeLoinc As String) As String
        If db_Loinc Is Nothing Then

            db_Loinc = DAODBEngine_definst.OpenDatabase(NomCompletBaseLoinc)

        End If
        Dim rs As DAO.Recordset = db_Loinc.OpenRecordset("select * from CorrespLoincUnite where CodeLOINC = '" & Replace(codeLoinc, "'", "''") & "'")
        If Not rs.EOF Then
            getComparabiliteUnite = videsinull(rs.Fields("Comparabilite"))
        Else
            getComparabiliteUnite = ""
        End If
        rs.Close()
        rs = Nothing

    End Function
    ''' <summary>
    ''' Unite column of the first CorrespLoincUnite row, or "" when the code has no row.
    ''' </summary>
    Public Function getUniteReference(ByVal codeLoinc As String) As String
        If db_Loinc Is Nothing Then

            db_Loinc = DAODBEngine_definst.OpenDatabase(NomCompletBaseLoinc)

        End If
        Dim rs As DAO.Recordset = db_Loinc.OpenRecordset("select * from CorrespLoincUnite where CodeLOINC = '" & Replace(codeLoinc, "'", "''") & "'")
        If Not rs.EOF Then
            getUniteReference = videsinull(rs.Fields("Unite"))
        Else
            getUniteReference = ""
        End If
        rs.Close()
        rs = Nothing

    End Function
    ''' <summary>
    ''' Reads the preferred unit from BioPreferencesVariables in the exam database, not in the LOINC
    ''' base. It is returned upper-cased so callers compare it with ToUpper of a unit. An empty code
    ''' or a missing row gives "".
    ''' </summary>
    Public Function getUnitePreferee(ByRef BioBd As DAO.Database, ByVal codeLoinc As String) As String
        If codeLoinc.Length = 0 Then Return ""

        getUnitePreferee = ""
        Dim BioPs As DAO.Recordset
        BioPs = BioBd.OpenRecordset("select * from BioPreferencesVariables where loinc_code = '" & Replace(codeLoinc, "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If BioPs.EOF Then
            '' Facile
            getUnitePreferee = ""
        Else
            BioPs.MoveFirst()
            Dim unitePreferee As String
            unitePreferee = BioPs.Fields("unite_lign_ex").Value
            getUnitePreferee = unitePreferee.ToUpper
        End If
        BioPs.Close()

    End Function
    ''' <summary>
    ''' Upsert: when no row exists, AddNew sets loinc_code. Otherwise the first row is edited. The
    ''' unit is stored as passed, and getUnitePreferee upper-cases it on read.
    ''' </summary>
    Public Sub setUnitePreferee(ByRef BioBd As DAO.Database, ByVal codeLoinc As String, ByVal unite As String)
        If codeLoinc.Length = 0 Then Exit Sub

        Dim BioPs As DAO.Recordset

        BioPs = BioBd.OpenRecordset("select * from BioPreferencesVariables where loinc_code = '" & Replace(codeLoinc, "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If BioPs.EOF Then
            BioPs.AddNew()
            BioPs.Fields("loinc_code").Value = codeLoinc
        Else
            BioPs.MoveFirst()
            BioPs.Edit()
        End If
        BioPs.Fields("unite_lign_ex").Value = unite
        BioPs.Update(1)
        BioPs.Close()

    End Sub
    ''' <summary>
    ''' Returns 2 when Echelle is "Numérique" (case ignored under Option Compare Text), and 0 for
    ''' other scales or unknown codes. chargeTypeBiologieDeDataBase stores the result as numForme,
    ''' and 2 gives an editable box in maj_masque_champ_interne.
    ''' </summary>
    Public Function getTypeFromLoinc(ByVal codeLoinc As String) As Short
        If db_Loinc Is Nothing Then

            db_Loinc = DAODBEngine_definst.OpenDatabase(NomCompletBaseLoinc)

        End If
        Dim rs As DAO.Recordset = db_Loinc.OpenRecordset("select * from TableLoinc where CodeLOINC = '" & Replace(codeLoinc, "'", "''") & "'")
        If rs.EOF Then

            getTypeFromLoinc = 0

        ElseIf rs.Fields("Echelle").Value = "Numérique" Then

            getTypeFromLoinc = 2
        Else
            getTypeFromLoinc = 0
        End If
        rs.Close()
        rs = Nothing

    End Function

    ''' <summary>
    ''' French component name of the code. An unknown code returns the code itself, so a non-empty
    ''' code never yields an empty label.
    ''' </summary>
    Public Function getLibelleLoinc(ByVal codeLoinc As String) As String
        If db_Loinc Is Nothing Then

            db_Loinc = DAODBEngine_definst.OpenDatabase(NomCompletBaseLoinc)

        End If
        Dim rs As DAO.Recordset = db_Loinc.OpenRecordset("select * from TableLoinc where CodeLOINC = '" & Replace(codeLoinc, "'", "''") & "'")
        If rs.EOF Then

            getLibelleLoinc = codeLoinc

        Else
            getLibelleLoinc = rs.Fields("Composant_francais").Value
        End If
        rs.Close()
        rs = Nothing

    End Function

    ''' <summary>
    ''' Rebuilds the lines of one exam. Each head row becomes a type_biologie and is also its own
    ''' first unit variant, and each later linked row becomes a further variant of the last head.
    ''' </summary>
    Public Function chargeTypeBiologieDeDataBase(ByRef BioBd As DAO.Database, ByVal idExam As Integer) As List(Of type_biologie)

        Dim retList As New List(Of type_biologie)


        Dim BioPs As DAO.Recordset
        ' The order by id_lign_ex matters: the loop attaches every row to the most recent head, so
        ' linked rows must come after their head.
        BioPs = BioBd.OpenRecordset("select * from bioLigneexamen where bioLigneexamen.id_exam = " & idExam & " order by bioLigneexamen.id_lign_ex ;", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        Dim newLigne As type_biologie
        ' Starts at 1 and is raised after each head is added, so index_ligne_ds_exam - 2 is always
        ' the index of the last head: after the first head, 4 - 2... precisely 2 - 2 = 0.
        Dim index_ligne_ds_exam = 1
        ' Keeps the last head's LOINC type, so linked rows get the same numForme as their head.
        Dim typeVariable As Short = 0
        ' An empty recordset has both EOF and BOF set, and then an empty list is returned.
        While Not (BioPs.EOF Or BioPs.BOF)
            ' A Null or 0 id_lign_ex_liee marks a head row. Any other value marks a linked row,
            ' whatever the number.
            If zerosinull(BioPs.Fields("id_lign_ex_liee")) = 0 Then
                newLigne = ChargeTypeBiologieDeRS(BioPs)
                typeVariable = getTypeFromLoinc(newLigne.variable.codeVariable)

                If newLigne.variable.libelleVariable.Length = 0 Then
                    newLigne.variable.libelleVariable = CommunBiologie.getLibelleLoinc(newLigne.variable.codeVariable)
                End If
                retList.Add(newLigne)
                index_ligne_ds_exam += 1
            End If
            Dim newLigneUnite As DMPLibrary.Tools.CDAReader.uneUniteVariable
            newLigneUnite = CommunBiologie.ChargeUniteTypeBiologieDeRS(BioPs)
            newLigneUnite.numForme = typeVariable
            retList.Item(index_ligne_ds_exam - 2).variable.uniteVariable.Add(newLigneUnite)
            ' From the second variant on, a variant whose unit equals the preferred one becomes
            ' the shown one. Example: head in mmol/L, linked row in g/L, preference "G/L" gives
            ' indexParcoursLie = 1.
            If retList.Item(index_ligne_ds_exam - 2).variable.uniteVariable.Count > 1 Then
                Dim unitePreferee As String
                unitePreferee = getUnitePreferee(BioBd, retList.Item(index_ligne_ds_exam - 2).variable.codeVariable)
                If unitePreferee = newLigneUnite.uniteVariable.ToUpper Then
                    retList.Item(index_ligne_ds_exam - 2).indexParcoursLie = retList.Item(index_ligne_ds_exam - 2).variable.uniteVariable.Count - 1
                End If
            End If
            BioPs.MoveNext()
        End While


        BioPs.Close()

        Return retList

    End Function
    Public Function getLibellePlusLisibleVarBio(ByVal libelleOrigine As String) As String

        ' Example: "Glucose [Masse/Volume]" has '[' at index 8 and a '/' before ']', so the result
        ' is "Glucose" (Left keeps 8 characters, then Trim). A '[' with no '/' inside the brackets
        ' is stripped the same way. A label with no '[' or starting with '[' is returned
        ' unchanged. A '[' with no ']' after it, or whose first '/' lies after the ']', gives "".
        Dim debLibelleU As Integer = libelleOrigine.IndexOf("[")
        If debLibelleU > 0 Then

            Dim finLibelleU As Integer = libelleOrigine.IndexOf("]", debLibelleU)
            If finLibelleU > 0 Then

                ' The searches for "]" and "/" start at the "[", so a "/" earlier in the label is
                ' ignored.
                Dim slash As Integer = libelleOrigine.IndexOf("/", debLibelleU)
                If slash < finLibelleU Then
                    getLibellePlusLisibleVarBio = Trim(Left(libelleOrigine, debLibelleU))
                    Exit Function

                End If
            End If
        Else
            getLibellePlusLisibleVarBio = libelleOrigine
            Exit Function

        End If
        ' En cas d'anomalie
        getLibellePlusLisibleVarBio = ""
    End Function

    ''' <summary>
    ''' Replaces the exam's rows with the CDA variables. Each variable's first unit is written as a
    ''' head with id_lign_ex_liee 0, and its later units carry the number of that head.
    ''' </summary>
    Public Sub sauvegardeBiologieDeCDA(ByRef BioBd As DAO.Database, ByRef cda As DMPLibrary.Tools.CDAReader.CDAFile, ByVal id_exam As Integer)
        Dim ts As List(Of DMPLibrary.Tools.CDAReader.var_biologie)
        ts = cda.variables
        Dim valDate As DateTime = cda.dateCDA
        If cda.datePrelevement.Length > 0 Then
            Dim newDate As DateTime
            newDate = CommunBiologie.convertDateCDAToDate(cda.datePrelevement)
            ' convertDateCDAToDate returns Nothing (the default DateTime) when parsing fails. Then
            ' the CDA document date stays in use for both date columns.
            If newDate <> Nothing Then
                valDate = newDate
            End If
        End If
        ' Stays 0 until the first row is written. It then takes the last id_lign_ex of the table
        ' and is raised once per later row.
        Dim index_ds_exam As Integer = 0


        ' One engine transaction covers the deletion and every insert, so a failure rolls back to
        ' the old rows.
        DAODBEngine_definst.BeginTrans()


        Dim BioPs As DAO.Recordset
        BioPs = BioBd.OpenRecordset("SELECT * FROM BioLigneExamen WHERE id_exam = " & id_exam)
        Try

            ' The existing rows of the exam are deleted first, and the same recordset then
            ' receives the new rows through AddNew.
            Do While Not BioPs.EOF
                BioPs.Delete()
                BioPs.MoveNext()
            Loop
            For i = 0 To (ts.Count - 1)
                Dim index_de_ligne_ds_exam As Integer = 0
                For j = 0 To ts.Item(i).uniteVariable.Count - 1
                    BioPs.AddNew()
                    BioPs.Fields("id_exam").Value = id_exam
                    BioPs.Fields("presc_lign_ex").Value = valDate
                    BioPs.Fields("result_lign_ex").Value = valDate
                    BioPs.Fields("libelle_lign_ex").Value = getLibellePlusLisibleVarBio(ts.Item(i).libelleVariable)
                    ' A value over 50 characters is cut to its first 50 characters in
                    ' valeur_lign_ex, and the full text goes to comment_lign_ex.
                    If Len(ts.Item(i).uniteVariable(j).valeurVariable) > 50 Then
                        BioPs.Fields("valeur_lign_ex").Value = Mid(ts.Item(i).uniteVariable(j).valeurVariable, 1, 50)
                        BioPs.Fields("comment_lign_ex").Value = ts.Item(i).uniteVariable(j).valeurVariable
                    Else
                        BioPs.Fields("valeur_lign_ex").Value = ts.Item(i).uniteVariable(j).valeurVariable
                    End If

                    BioPs.Fields("unite_lign_ex").Value = ts.Item(i).uniteVariable(j).uniteVariable
                    ' Bounds are written only when non-empty; otherwise the column keeps the value
                    ' given by the table.
                    If ts.Item(i).uniteVariable(j).lowRef.Length > 0 Then
                        BioPs.Fields("min_lign_ex").Value = ts.Item(i).uniteVariable(j).lowRef
                    End If
                    If ts.Item(i).uniteVariable(j).highRef.Length > 0 Then
                        BioPs.Fields("max_lign_ex").Value = ts.Item(i).uniteVariable(j).highRef
                    End If

                    ' Trace: the first head gets counter 1 and link 0. After its Update the
                    ' counter takes the last table id, say 500. A linked row then gets link 500
                    ' and the counter becomes 501. The next head sets index_de_ligne_ds_exam to
                    ' 502.
                    If j = 0 Then
                        index_de_ligne_ds_exam = 1 + index_ds_exam
                        BioPs.Fields("id_lign_ex_liee").Value = 0
                    Else
                        BioPs.Fields("id_lign_ex_liee").Value = index_de_ligne_ds_exam
                    End If
                    ' code_loinc keeps at most 8 characters.
                    BioPs.Fields("code_loinc").Value = Left(ts(i).codeVariable, 8)

                    BioPs.Update(1)

                    ''' garde moche mais indispensable
                    If index_ds_exam = 0 Then
                        Dim BioPs2 As DAO.Recordset
                        ' Opens the whole table and moves to its last row to read the id just
                        ' written. An exception there is swallowed and leaves both counters as
                        ' they were.
                        BioPs2 = BioBd.OpenRecordset("select * from bioligneexamen")
                        BioPs2.MoveLast(0)
                        Try
                            index_ds_exam = BioPs2.Fields("id_lign_ex").Value
                            index_de_ligne_ds_exam = index_ds_exam
                        Catch ex As Exception
                        End Try
                        BioPs2.Close()
                    Else
                        index_ds_exam += 1
                        ' note : bizarre : 1 posée dans le nouveau lien
                        ' donc 1 pour première ligne du lien, par la suite le lien
                        ' est juste chronologiquement sur la 1ere ligne 

                    End If
                Next
            Next
        Catch ex As Exception
            ' On any exception: the recordset is closed, the transaction rolled back, and the
            ' message and stack trace are logged and shown. The routine returns without
            ' committing.
            BioPs.Close()
            DAODBEngine_definst.Rollback()
            structures_publiques_generalesVB.teleservices_librairie.ajouteLogApplication(ex.Message + vbCrLf + ex.StackTrace)
            structures_publiques_generalesVB.teleservices_librairie.afficherPopUp(ex.Message + vbCrLf + ex.StackTrace, PopupErreurType.PopupErreur, "")
            Exit Sub
        End Try

        BioPs.Close()

        DAODBEngine_definst.CommitTrans(0)

    End Sub
    ''' <summary>
    ''' Keeps at most the first 12 characters, then tries dd/MM/yyyy, yyyyMMddHHmm and yyyyMMdd in
    ''' that order with the invariant culture. A 14-digit timestamp with seconds is therefore cut to
    ''' 12 digits and matches yyyyMMddHHmm. Failure returns the default DateTime.
    ''' </summary>
    Public Function convertDateCDAToDate(ByVal dateCDA As String) As DateTime

        Dim retour As DateTime
        retour = Nothing
        Dim aTraiter As String
        aTraiter = videsinothing(dateCDA)
        If aTraiter.Length > 12 Then
            aTraiter = aTraiter.Substring(0, 12)
        End If

        ' For strings, VB treats Nothing and "" as equal, so an empty input skips parsing as well.
        If dateCDA <> Nothing Then

            If Not Date.TryParseExact(aTraiter, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, retour) Then
                If Not Date.TryParseExact(aTraiter, "yyyyMMddHHmm", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, retour) Then
                    If Not Date.TryParseExact(aTraiter, "yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, retour) Then
                        retour = Nothing
                    End If
                End If
            End If

        End If
        Return retour

    End Function
    ''' <summary>
    ''' Formats the result as dd/MM/yyyy. An unparseable date yields the formatted default DateTime
    ''' rather than an empty string.
    ''' </summary>
    Public Function convertDateCDAToDateStr(ByVal dateCDA As String) As String

        Dim retour As DateTime
        retour = convertDateCDAToDate(dateCDA)
        If retour = Nothing Then

            Return New System.DateTime().ToString("dd/MM/yyyy")
        Else
            Return retour.ToString("dd/MM/yyyy")
        End If


    End Function

    ' passage de lignes de biologie à base de données. Utilisé pour sauvegarder les modifications manuelles
    Public Sub sauvegardeBiologie(ByRef BioBd As DAO.Database, ByRef ts As List(Of type_biologie), ByVal nb_var_total As Integer, ByVal id_exam As Integer)

        ' Rows with an empty value are skipped. The first written variant of each line becomes the
        ' head with id_lign_ex_liee left unset. If the head's value is empty, the next non-empty
        ' variant becomes the head. Label and value are cut to 50 characters.
        DAODBEngine_definst.BeginTrans()

        Dim BioPs As DAO.Recordset
        BioPs = BioBd.OpenRecordset("SELECT * FROM BioLigneExamen WHERE id_exam = " & id_exam)
        Try

            Do While Not BioPs.EOF
                BioPs.Delete()
                BioPs.MoveNext()
            Loop
            For i = 0 To (ts.Count - 1)
                ' écrire les nouvelles lignes de biologie pour l'examen
                Dim teteEcrite As Boolean = False
                For j = 0 To ts.Item(i).variable.uniteVariable.Count - 1
                    If ts.Item(i).variable.uniteVariable(j).valeurVariable.Length > 0 Then

                        BioPs.AddNew()
                        BioPs.Fields("id_lign_ex_type").Value = ts.Item(i).IdExType
                        BioPs.Fields("libelle_lign_ex").Value = Left(getLibellePlusLisibleVarBio(ts.Item(i).variable.libelleVariable), 50)
                        BioPs.Fields("valeur_lign_ex").Value = Left(ts.Item(i).variable.uniteVariable(j).valeurVariable, 50)
                        BioPs.Fields("unite_lign_ex").Value = ts.Item(i).variable.uniteVariable(j).uniteVariable
                        BioPs.Fields("min_lign_ex").Value = ts.Item(i).variable.uniteVariable(j).lowRef
                        BioPs.Fields("max_lign_ex").Value = ts.Item(i).variable.uniteVariable(j).highRef
                        If teteEcrite Then
                            ' Writes the variant's list position j, which is at least 1 here.
                            ' chargeTypeBiologieDeDataBase only checks that this is non-zero.
                            BioPs.Fields("id_lign_ex_liee").Value = j
                        End If
                        teteEcrite = True
                        BioPs.Fields("code_loinc").Value = Left(ts.Item(i).variable.codeVariable, 8)
                        BioPs.Fields("id_exam").Value = id_exam
                        BioPs.Update(1)

                    End If
                Next
            Next
        Catch ex As Exception
            BioPs.Close()
            DAODBEngine_definst.Rollback()
            structures_publiques_generalesVB.teleservices_librairie.ajouteLogApplication(ex.Message + vbCrLf + ex.StackTrace)
            structures_publiques_generalesVB.teleservices_librairie.afficherPopUp(ex.Message + vbCrLf + ex.StackTrace, PopupErreurType.PopupErreur, "")
            Exit Sub
        End Try

        BioPs.Close()

        DAODBEngine_definst.CommitTrans(0)

    End Sub
    ' initialisation d'une ligne d'analyses à saisir.
    ' id_exam_type = 0 : médecin lambda
    ' id_exam_type = ??? : tout autre professionnel de santé nécessitant un traitement particulier
    Public Sub init_saisie(ByRef saisie As TextBox, ByRef ts As type_biologie)

        ' Runs only for typed lines. When iIndex is set, Item(iIndex) such as "1120" splits into
        ' colour "1" and value "120", and the value goes into the shown variant. The box then
        ' shows that variant's value in the color8 colour.
        If ts.IdExType > 0 Then

            If ts.iIndex > 0 Then
                Dim tempo As String = ts.Item(ts.iIndex)
                ' A grey line keeps its colour, and only the value is taken from the item.
                If ts.couleur <> color_gris Then
                    ts.couleur = Left(tempo, 1)
                End If

                ts.variable.uniteVariable(ts.indexParcoursLie).valeurVariable = Mid(tempo, 2)
            End If
            saisie.Text = ts.variable.uniteVariable(ts.indexParcoursLie).valeurVariable
            saisie.ForeColor = ColorTranslator.FromOle(color8(Val(ts.couleur)))

        End If

    End Sub
    ' mise à jour des informations d'un usager qui a choisi une autre analyse
    Public Sub maj_masque_champ_interne(ByRef libelle As Object, ByRef saisie As TextBox, ByRef unite As Object, ByRef ts As type_biologie)


        ' libelle and unite are late-bound Objects under Option Strict Off, so any control with
        ' Text and ForeColor fits. IdExType 0 shows a disabled silver placeholder with empty text.
        If ts.IdExType = 0 Then
            libelle.Text = "-    "
            libelle.ForeColor = Color.Black
            saisie.BackColor = Color.Silver
            saisie.Visible = True
            saisie.Enabled = False
            saisie.Text = ""
            unite.Text = ""
        Else
            libelle.Text = ts.variable.libelleVariable
            libelle.ForeColor = ColorTranslator.FromOle(color8(Val(ts.couleurLibelle)))

            ' numForme of the shown variant picks the box: 1 hides it, 2 and 4 make it editable in
            ' black, and any other value makes it editable with its colour unchanged.
            Select Case ts.variable.uniteVariable(ts.indexParcoursLie).numForme
                Case 1 ' libre
                    If saisie.Visible Then
                        saisie.Visible = False
                    End If
                Case 2, 4 ' libre ou multiple
                    If Not saisie.Visible Then
                        saisie.Visible = True
                    End If
                    saisie.BackColor = Color.White
                    saisie.Enabled = True
                    saisie.ForeColor = Color.Black
                    saisie.Text = ts.variable.uniteVariable(ts.indexParcoursLie).valeurVariable
                Case Else

                    If Not saisie.Visible Then
                        saisie.Visible = True
                    End If
                    saisie.BackColor = Color.White
                    saisie.Enabled = True
                    saisie.Text = ts.variable.uniteVariable(ts.indexParcoursLie).valeurVariable
            End Select
            unite.Text = ts.variable.uniteVariable(ts.indexParcoursLie).uniteVariable
        End If


    End Sub
    ''' <summary>
    ''' Fills the label, form and items from one of three sources. IdExType 0 gives a placeholder. A
    ''' LOINC code gives the label from the LOINC base and numForme 0. Otherwise the bio_var record
    ''' gives the values. bio_var must be positioned whenever there is no code, because param1 is
    ''' read below.
    ''' </summary>
    Public Function maj_var_interne(ByRef ts As type_biologie, ByRef bio_var As DAO.Recordset) As Boolean

        Dim X$
        Dim iIndex As Short

        If ts.IdExType = 0 Then
            ' pas de médecine lambda dans la version 10 (2017 et +)
            ts.variable.uniteVariable(ts.indexParcoursLie).numForme = 0
            ts.variable.libelleVariable = "- - - - -"
            ts.couleurLibelle = color_noir
        ElseIf videsinothing(ts.variable.codeVariable).Length > 0 Then

            ' on va aller chercher le type de forme, l'unité et le libellé dans link NC. Ou bien on sait d'où ça vient

            Dim codeLoinc As String
            ' Leading zeros are stripped before the lookup, for example "0002345-7" becomes
            ' "2345-7".
            codeLoinc = ts.variable.codeVariable.TrimStart("0"c)
            ts.variable.uniteVariable(ts.indexParcoursLie).numForme = 0
            ts.variable.libelleVariable = getLibelleLoinc(codeLoinc)
            ts.couleurLibelle = color_noir

        Else


            ts.IdExType = bio_var.Fields("num").Value
            ts.variable.uniteVariable(ts.indexParcoursLie).numForme = bio_var.Fields("num_forme").Value
            ts.variable.libelleVariable = bio_var.Fields("nom").Value

            ts.couleurLibelle = Reduc(bio_var.Fields("couleur").Value, 0)

            ts.variable.uniteVariable(ts.indexParcoursLie).uniteVariable = Reduc(bio_var.Fields("unite").Value, 0)
        End If


        ' Lines with a LOINC code skip this parsing, so their Item and nbitem stay as they were.
        ' Or evaluates both sides.
        If ts.IdExType = 0 Or videsinothing(ts.variable.codeVariable).Length = 0 Then
            Select Case ts.variable.uniteVariable(ts.indexParcoursLie).numForme
                Case 0, 1, 5 ' type texte libre ou variable type.
                    ' Text and type forms get the unit "groupe" and keep param1 whole in Item(1).
                    ts.variable.uniteVariable(ts.indexParcoursLie).uniteVariable = "groupe"
                    ts.Item(1) = Reduc(bio_var.Fields("param1").Value, 0)
                    ts.nbitem = 0

                ' Item(1) and Item(2) are both filled through StringUtil.Extr on X. The bounds
                ' drop the first character of each item, which matches the colour-then-value
                ' layout init_saisie reads.
                Case 2, 3 ' type numérique
                    X = Reduc(bio_var.Fields("param1").Value, 0)
                    ts.nbitem = 2
                    ts.Item(1) = StringUtil.Extr(X, 0)
                    ts.Item(2) = StringUtil.Extr(X, 0)
                    ts.variable.uniteVariable(ts.indexParcoursLie).lowRef = Mid(ts.Item(1), 2)
                    ts.variable.uniteVariable(ts.indexParcoursLie).highRef = Mid(ts.Item(2), 2)

                Case 4 ' type liste
                    X = Reduc(bio_var.Fields("param1").Value, 0)
                    ' For lists, StringUtil.ExtrNum gives the item count, and that many calls to
                    ' StringUtil.Extr then fill Item from index 1.
                    ts.nbitem = StringUtil.ExtrNum(X, 0)
                    For iIndex = 1 To ts.nbitem
                        ts.Item(iIndex) = StringUtil.Extr(X, 0)
                    Next iIndex
                Case Else
                    ' Any other numForme returns False. Every path that reaches the end returns
                    ' True.
                    Return False
            End Select
        End If

        Return True

    End Function

End Module
