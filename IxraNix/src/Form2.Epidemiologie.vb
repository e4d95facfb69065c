Partial Friend Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each Grid2 row carries four texts. Column 0 is the criterion label, optionally prefixed by
    ''' "-(-" openers. Column 1 is the comparator, where a leading "Pas" negates it. Column 2 is the
    ''' value. Column 3 is the connector to the next row ("Et", "Ou" or "Fin"), optionally prefixed
    ''' by "-)-" closers. The method assembles one WHERE clause from all rows, then the FROM clause
    ''' from the flags the rows raised, then opens the recordset and fills the list.
    ''' </summary>
    Sub rechepidemiologie()
        ' The Short flags declared here are set to -1 when a row touches their table and are
        ' tested with <> 0 after the loop. The Boolean flags choose a whole FROM clause instead of
        ' adding a single join.
        Dim varkeywordobjt As Short
        Dim sanscondition As Boolean
        Dim varkeywordtld As Short
        Dim varkeywordlien As Short
        Dim varkeywordrech As Short
        Dim keywordordodictionary As Boolean
        Dim ontjointtelz As Boolean
        Dim Keywordprecdoliblign As Boolean
        Dim keywordord As Boolean
        Dim keywordordocode As Boolean
        Dim Keywordprecdocode As Boolean
        Dim keywordordointerne As Boolean
        Dim cmtaille As Integer
        Dim sql As String = ""
        Dim compteurenregistrement As Short
        Dim sqlsort As String = ""
        Dim SelectMsg As String = ""
        Dim querry As String = ""
        Dim conditionsfinales As String = ""
        Dim libcritere As String = ""
        Dim comparateur As String = ""
        Dim varcomparant As String = ""
        Dim datelimite As String = ""
        Dim datelimite2 As String = ""
        Dim varcondi As String = ""
        Dim satutkeywordgn As Boolean = False
        Dim conditiontexte2 As String = ""
        Dim requetetel As String = ""
        Dim champ2 As String = ""
        Dim libtel As String = ""
        Dim valeurnumerique As Short
        Dim estdate As Short
        Dim varkeywordmedtrt As Short
        Dim varkeywordordo As Short
        Dim varkeywordcons As Short
        Dim varkeywordcrimer As Short
        Dim varkeywordcmtimer As Short
        Dim varkeywordcmt As Short
        Dim chainePropriete As String
        Dim condd As String = ""
        Dim stringdef As String
        Dim libonglet As String = ""
        Dim varcomparateur As String = ""
        Dim Condition_and_or As String = ""
        Dim parenthese As String = ""
        Dim varkeywordmedtrt1 As Integer
        Dim varvaleurcomparateur As String = ""
        Dim varkeywordgendate As Short
        Dim keywordprescriptiondc As Boolean
        Dim conditionatc As String = ""
        ' Default bounds of the treatment period, used when no "Date de traitement" row supplies
        ' one. A row with a plain date replaces the matching bound with a #MM/dd/yyyy# literal.
        ' The bounds only matter for the prescription line filters built after the loop.
        Dim dateformatdebutperiode As String = "#01/01/1990#"
        Dim dateformatfinperiode As String = "#31/12/3999#"
        ' The doctor row counter starts at -1, so the first "Praticien associé" or "Médecin
        ' traitant" row brings it to 0 and uses the plain medtraitant table. Later rows bring it
        ' to 1, 2 and so on, and each of those numbers names an extra table alias.
        varkeywordmedtrt1 = -1

        ' The progress gauge restarts at zero. It is stepped twice per row and at fixed points
        ' while the query is opened and the list is filled.
        gauge1.Value = 0
        gauge1.Refresh()

        ' Checks the criteria grid before building the query. A hidden grid, an empty grid, or a
        ' last row whose connector does not end in "Fin" while btend is enabled is passed to
        ' IxraNix.Divers.etoufin with "Fin". Execution carries on after these calls.
        If Not Grid2.Visible = True Then
            IxraNix.Divers.etoufin("Fin")
        End If

        'on vérifie que dans la dernière colonne il y ait bien le type de lien
        If Grid2.Items.Count = 0 Then
            IxraNix.Divers.etoufin("Fin")
        Else
            If Microsoft.VisualBasic.Right(Trim(Grid2.Items(Grid2.Items.Count - 1).SubItems(3).Text), 3) <> "Fin" Then
                If Not btend.Enabled = True Then
                    ' With btend disabled, the last row is closed in place by writing "Fin" into
                    ' its connector. The connector switch at the end of the loop then appends that
                    ' row without a trailing And or Or.
                    Grid2.Items(Grid2.Items.Count - 1).SubItems(3).Text = "Fin"
                Else
                    IxraNix.Divers.etoufin("Fin")
                End If
            End If
        End If

        condd = ""
        chainePropriete = ""
        ' Join flags are cleared before the loop. Only rows of this search may raise them, and
        ' after the loop they decide which LEFT JOINs are added.
        varkeywordcmt = 0
        varkeywordcmtimer = 0
        varkeywordcrimer = 0
        varkeywordcons = 0
        varkeywordordo = 0
        varkeywordmedtrt = 0

        'Curseur attente
        Cursor.Current = Cursors.WaitCursor

        ' Every row passes through the same steps in this order. First the negation prefix, then
        ' value preparation and opening parentheses. Next the label is mapped to a column in condd
        ' and the comparison is built in varcondi. Last come closing parentheses and the
        ' connector, and the row is appended to conditionsfinales.
        For ligne As Integer = 0 To Grid2.Items.Count - 1
            condd = ""
            parenthese = ""
            Condition_and_or = ""
            ' A comparator beginning with "Pas" in any case places NOT before the column. The
            ' comparator itself is read further down without its first four characters, so "Pas ="
            ' is handled as "=" and "Pas vide" as "vide".
            If UCase(Microsoft.VisualBasic.Left(Grid2.Items(ligne).SubItems(1).Text, 3)) = "PAS" Then condd &= " NOT "
            estdate = 0
            valeurnumerique = 0
            varkeywordgendate = 0
            If Trim(Grid2.Items(ligne).SubItems(1).Text) <> "vide" And Trim(Grid2.Items(ligne).SubItems(1).Text) <> "Pas vide" Then
                varvaleurcomparateur = Trim(Grid2.Items(ligne).SubItems(2).Text)
                ' A value starting with "%" is a placeholder. Its prefix sets the date granularity
                ' used below: 4 for month and day, 1 for year and month, 2 for year only. The
                ' value is then replaced by the result of IxraNix.Divers.replace_string. An empty
                ' result cancels the whole search with a message and leaves the method.
                If Microsoft.VisualBasic.Left(varvaleurcomparateur, 1) = "%" Then
                    If Microsoft.VisualBasic.Left(varvaleurcomparateur, 9) = "%JourMois" Then varkeywordgendate = 4
                    If Microsoft.VisualBasic.Left(varvaleurcomparateur, 11) = "%Q_jourmois" Then varkeywordgendate = 4
                    If Microsoft.VisualBasic.Left(varvaleurcomparateur, 5) = "%Mois" Then varkeywordgendate = 1
                    If Microsoft.VisualBasic.Left(varvaleurcomparateur, 7) = "%Q_mois" Then varkeywordgendate = 1
                    If Microsoft.VisualBasic.Left(varvaleurcomparateur, 8) = "%Q_annee" Then varkeywordgendate = 2
                    If Microsoft.VisualBasic.Left(varvaleurcomparateur, 6) = "%Annee" Then varkeywordgendate = 2
                    varvaleurcomparateur = IxraNix.Divers.replace_string(varvaleurcomparateur, 0)
                    If varvaleurcomparateur = "" Then
                        MsgBox("Vous devez entrer les paramètres demandés." & vbCrLf & "Relancez la recherche.", MsgBoxStyle.Information, "Recherche annulée !")
                        Exit Sub
                    End If
                End If
                ' Double quotes in the value are doubled because the value is placed inside a
                ' double-quoted Jet string literal. For example a"b becomes a""b in the SQL text.
                varvaleurcomparateur = Replace(varvaleurcomparateur, """", """""")
            End If
            Cursor.Current = Cursors.WaitCursor
            libtel = ""
            libonglet = Trim(Grid2.Items(ligne).SubItems(0).Text)
            ' Every leading "-(-" marker is stripped from the label, and the row is marked to open
            ' a parenthesis before its predicate. The matching closers are read from the connector
            ' column once the predicate is complete.
            Do While Microsoft.VisualBasic.Left(Trim(libonglet), 3) = "-(-"
                libonglet = Microsoft.VisualBasic.Right(Trim(libonglet), Len(Trim(libonglet)) - 3)
                parenthese = " ( "
            Loop

            ' The label chooses the column expression that starts condd and raises the flag of the
            ' table it comes from, which later adds that table's join. Cases are tested in order.
            ' A label that equals both a literal and one of the runtime texts (varcomboante
            ' entries, the phone and free labels, Check3D1.Text) takes the first case that
            ' matches.
            Select Case libonglet
                Case "Autorisation trans. dossier"
                    condd &= " patient.auto_trans"
                ' This case and the prescription dictionary cases below raise a Boolean instead of
                ' a join flag. After the loop, that Boolean replaces the whole FROM clause with a
                ' fixed chain of joins.
                Case "Antécédents structurés"
                    keywordordodictionary = True
                    condd &= " S_Dictionnaire.libelle"
                Case "Correspondance (titre)"
                    condd &= " correspondance.nom"
                    varkeywordcmt = -1
                Case "Correspondance (type)"
                    condd &= " correspondance.type"
                    ' champ2 keeps the column a second time. When the searched type is 0, the "="
                    ' branch can then add an "Is Null" alternative on the same column.
                    champ2 = " correspondance.type"
                    varkeywordcmt = -1
                Case "Courrier (titre)"
                    condd &= " courrier.nom"
                    varkeywordcmtimer = -1
                Case "C.R.O (titre)"
                    condd &= " cro.nom"
                    varkeywordcrimer = -1
                Case "Consultant de diagnostic"
                    condd &= " consultation.consultant"
                    varkeywordcons = -1
                Case "Diagnostic", "Consultation"
                    condd &= " consultation.texte"
                    varkeywordcons = -1
                Case "Motif de diagnostic"
                    condd &= " consultation.motif"
                    varkeywordcons = -1
                Case "Date de modification"
                    ' Date criteria choose their expression by granularity. With 4, month(col) is
                    ' compared and " and day(col)" waits in champ2. With 1, year(col) is compared
                    ' with " and month(col)" in champ2. With 2, year(col) is compared alone, and
                    ' any other value compares the full date. estdate = 1 sends the comparison
                    ' down the date paths.
                    Select Case varkeywordgendate
                        Case 4
                            condd &= " month(patient.datemajgene)"
                            champ2 = " and day(patient.datemajgene)"
                        Case 2
                            condd &= " year(patient.datemajgene)"
                        Case 1
                            condd &= " year(patient.datemajgene)"
                            champ2 = " and month(patient.datemajgene)"
                        Case Else
                            condd &= " patient.datemajgene"
                    End Select
                    estdate = 1
                Case "Convention", "Convention avec"
                    condd &= " patient.convention"
                Case "Créatinèmie"
                    condd &= " patient.creatinine"
                Case "Insuffisance hépatique"
                    condd &= " patient.insuffisancehepatique"
                Case "Date d'aménorrhée"
                    Select Case varkeywordgendate
                        Case 4
                            condd &= " month(patient.dateameno)"
                            champ2 = " and day(patient.dateameno)"
                        Case 2
                            condd &= " year(patient.dateameno)"
                        Case 1
                            condd &= " year(patient.dateameno)"
                            champ2 = " and month(patient.dateameno)"
                        Case Else
                            condd &= " patient.dateameno"
                    End Select
                    varkeywordcons = -1
                    estdate = 1
                Case "Date de diagnostic", "Date de consultation"
                    Select Case varkeywordgendate
                        Case 4
                            condd &= " month(consultation.date)"
                            champ2 = " and day(consultation.date)"
                        Case 2
                            condd &= " year(consultation.date)"
                        Case 1
                            condd &= " year(consultation.date)"
                            champ2 = " and month(consultation.date)"
                        Case Else
                            condd &= " consultation.date"
                    End Select
                    varkeywordcons = -1
                    estdate = 1
                Case "Date de courrier"
                    Select Case varkeywordgendate
                        Case 4
                            condd &= " month(courrier.date)"
                            champ2 = " and day(courrier.date)"
                        Case 2
                            condd &= " year(courrier.date)"
                        Case 1
                            condd &= " year(courrier.date)"
                            champ2 = " and month(courrier.date)"
                        Case Else
                            ' For a full courrier date, the datemaj column is formatted as
                            ' dd/mm/yyyy text rather than compared as a date, while the
                            ' granularity cases use courrier.date. The C.R.O and correspondance
                            ' dates below follow the same pattern.
                            condd &= " (Format([courrier].[datemaj],'dd/mm/yyyy'))"
                    End Select
                    varkeywordcmtimer = -1
                    estdate = 1
                Case "Date de C.R.O"
                    Select Case varkeywordgendate
                        Case 4
                            condd &= " month(cro.date)"
                            champ2 = " and day(cro.date)"
                        Case 2
                            condd &= " year(cro.date)"
                        Case 1
                            condd &= " year(cro.date)"
                            champ2 = " and month(cro.date)"
                        Case Else
                            condd &= " (Format([cro].[datemaj],'dd/mm/yyyy'))"
                    End Select
                    varkeywordcrimer = -1
                    estdate = 1
                Case "Date de correspondance"
                    Select Case varkeywordgendate
                        Case 4
                            condd &= " month(correspondance.datemaj)"
                            champ2 = " and day(correspondance.datemaj)"
                        Case 2
                            condd &= " year(correspondance.datemaj)"
                        Case 1
                            condd &= " year(correspondance.datemaj)"
                            champ2 = " and month(correspondance.datemaj)"
                        Case Else
                            condd &= " (Format([correspondance].[datemaj],'dd/mm/yyyy'))"
                    End Select
                    ' This date raises varkeywordrech instead of varkeywordcmt. The correspondance
                    ' table is then joined from either flag, but never twice.
                    varkeywordrech = -1
                    estdate = 1
                Case "Prescription pathologie (par Libellé)"
                    keywordord = True
                    condd &= " S_Dictionnaire.libelle"
                Case "Prescription pathologie (par Code)"
                    keywordordocode = True
                    condd &= " S_Dictionnaire.Code"
                Case "Prescription Motif de la ligne"
                    Keywordprecdoliblign = True
                    condd &= " S_Dictionnaire.libelle"
                Case "Prescription DC"
                    keywordprescriptiondc = True
                    condd &= " S_Dictionnaire.libelle"
                Case "Prescription classes ATC"
                    Keywordprecdocode = True
                    condd &= " S_Dictionnaire.libelle"
                ' The treatment dates add no column. A plain, valid date value becomes the start
                ' or end bound of the treatment period as #MM/dd/yyyy#. A placeholder with a
                ' granularity, an empty value, or text that is not a date leaves the default bound
                ' in place.
                Case "Date de traitement début"
                    Select Case varkeywordgendate
                        Case 4
                        Case 2
                        Case 1
                        Case Else
                            If varvaleurcomparateur <> "" Then
                                If IsDate(varvaleurcomparateur) Then dateformatdebutperiode = "#" & Convert.ToDateTime(CDate(varvaleurcomparateur)).ToString("MM/dd/yyyy") & "#"
                            End If
                    End Select
                Case "Date de traitement fin"
                    Select Case varkeywordgendate
                        Case 4
                        Case 2
                        Case 1
                        Case Else
                            If varvaleurcomparateur <> "" Then
                                If IsDate(varvaleurcomparateur) Then dateformatfinperiode = "#" & Convert.ToDateTime(CDate(varvaleurcomparateur)).ToString("MM/dd/yyyy") & "#"
                            End If
                    End Select
                ' Prescription text is searched in both texte and texte2. conditiontexte2 starts
                ' an OR on texte2, and keywordordointerne makes each comparison branch append the
                ' same test to it. For example, Contient "x" gives ordonnance.texte like "*x*" OR
                ' ordonnance.texte2 Like "*x*".
                Case "Prescription"
                    condd &= " ordonnance.texte"
                    conditiontexte2 = " OR ordonnance.texte2"
                    varkeywordordo = -1
                    keywordordointerne = True
                Case "N° d'ordonnance"
                    condd &= " ordonnance.numero"
                    varkeywordordo = -1
                Case "Prescription Ald"
                    condd &= " ordonnance.texte2"
                    varkeywordordo = -1
                Case "Date de prescription"
                    Select Case varkeywordgendate
                        Case 4
                            condd &= " month(ordonnance.date)"
                            champ2 = " and day(ordonnance.date)"
                        Case 2
                            condd &= " year(ordonnance.date)"
                        Case 1
                            condd &= " year(ordonnance.date)"
                            champ2 = " and month(ordonnance.date)"
                        Case Else
                            condd &= " ordonnance.date"
                    End Select
                    varkeywordordo = -1
                    estdate = 1
                ' Each doctor row gets its own table instance, so that several doctors can be
                ' required at once. "Médecin traitant" also requires convention "TRT" on that
                ' instance. Two rows produce medtraitant.identconfrere and
                ' medtraitant_1.identconfrere, and the join step adds one alias, medtraitant_1.
                ' valeurnumerique makes the value be written as a number.
                Case "Praticien associé", "Médecin traitant"
                    varkeywordmedtrt1 = varkeywordmedtrt1 + 1
                    If libonglet = "Médecin traitant" Then
                        If varkeywordmedtrt1 = 0 Then
                            condd &= " medtraitant.convention =  ""TRT"" and "
                        Else
                            condd = condd & " medtraitant_" & varkeywordmedtrt1 & ".convention = ""TRT"" and "
                        End If
                    End If
                    If varkeywordmedtrt1 = 0 Then
                        condd &= " medtraitant.identconfrere"
                    Else
                        condd = condd & " medtraitant_" & varkeywordmedtrt1 & ".identconfrere"
                    End If
                    varkeywordmedtrt = -1
                    valeurnumerique = -1
                Case "Liens..."
                    varkeywordlien = -1
                    condd &= " famille_lien.code"
                Case "Date de naissance"
                    estdate = 1
                    Select Case varkeywordgendate
                        Case 4
                            condd &= " month(patient.dnaiss)"
                            champ2 = " and day(patient.dnaiss)"
                        Case 2
                            condd &= " year(patient.dnaiss)"
                        Case 1
                            condd &= " year(patient.dnaiss)"
                            champ2 = " and month(patient.dnaiss)"
                        Case Else
                            condd &= " patient.dnaiss"
                    End Select
                Case "Date de décès"
                    estdate = 1
                    Select Case varkeywordgendate
                        Case 4
                            condd &= " month(patient.ddeces)"
                            champ2 = " and day(patient.ddeces)"
                        Case 2
                            condd &= " year(patient.ddeces)"
                        Case 1
                            condd &= " year(patient.ddeces)"
                            champ2 = " and month(patient.ddeces)"
                        Case Else
                            condd &= " patient.ddeces"
                    End Select
                ' Age uses the birth date column. The comparison branches convert the age typed by
                ' the user into birth-date limits counted back from today.
                Case "Age"
                    estdate = 1
                    Select Case varkeywordgendate
                        Case 4
                            condd &= " month(patient.dnaiss)"
                            champ2 = " and day(patient.dnaiss)"
                        Case 2
                            condd &= " year(patient.dnaiss)"
                        Case 1
                            condd &= " year(patient.dnaiss)"
                            champ2 = " and month(patient.dnaiss)"
                        Case Else
                            condd &= " patient.dnaiss"
                    End Select
                Case "Lieu de naissance"
                    condd &= " patient.lnaiss"
                Case "Titre patient"
                    condd &= " patient.titre"
                Case "Toujours ALD"
                    condd &= " patient.ALD"
                Case "Nom", "Nom utilisé"
                    condd &= " patient.nom"
                Case "Nom de jeune fille", "Nom de naissance"
                    condd &= " patient.nomjf"
                Case "Prénom", "Prénom (Pr.1)"
                    condd &= " patient.prenom"
                Case "Prénom utilisé"
                    condd &= " patient.prenomUtilise"
                Case "Prénoms de naissance"
                    condd &= " patient.prenoms"
                Case "Code postal"
                    condd &= " patient.cp"
                Case "Code lieu de naissance"
                    condd &= " code_INSEE"
                Case "N° de sécu"
                    condd &= " patient.secu"
                Case varcomboante(0)
                    condd &= " patient.Antecedent"
                Case varcomboante(1)
                    condd &= " patient.Antechi"
                Case varcomboante(2)
                    condd &= " patient.Anteob"
                Case varcomboante(3)
                    condd &= " patient.Antefa"
                Case varcomboante(4)
                    condd &= " patient.Antetrans"
                Case varcomboante(5)
                    condd &= " patient.Allergie"
                Case _Label_phone_0.Text
                    condd &= " patient.telsup0"
                Case _Label_phone_1.Text
                    condd &= " patient.telsup1"
                Case _Label_phone_2.Text
                    condd &= " patient.telsup2"
                Case _Label_phone_3.Text
                    condd &= " patient.telsup3"
                Case _Label_phone_4.Text
                    condd &= " patient.telsup4"
                Case _Label_phone_5.Text
                    condd &= " patient.telsup5"
                Case _Label_phone_6.Text
                    condd &= " patient.telsup6"
                Case _Label_phone_7.Text
                    condd &= " patient.telsup7"
                Case _Label_free_0.Text
                    condd &= " patient.free0"
                Case _Label_free_1.Text
                    condd &= " patient.free1"
                Case _Label_free_2.Text
                    condd &= " patient.free2"
                Case _Label_free_3.Text
                    condd &= " patient.free3"
                ' "Tous téléphones" leaves condd without a column. libtel makes the finished
                ' comparison be repeated over every phone column once varcondi is built.
                Case "Tous téléphones"
                    ontjointtelz = True
                    libtel = "TousTel"
                Case "Commentaires"
                    condd &= " patient.divers"
                Case varcomboante(6)
                    condd &= " patient.ante5"
                Case "Date de création"
                    estdate = 1
                    Select Case varkeywordgendate
                        Case 4
                            condd &= " month(patient.datecre)"
                            champ2 = " and day(patient.datecre)"
                        Case 2
                            condd &= " year(patient.datecre)"
                        Case 1
                            condd &= " year(patient.datecre)"
                            champ2 = " and month(patient.datecre)"
                        Case Else
                            condd &= " patient.datecre"
                            ' After a full creation date, varkeywordgendate becomes 3. The "="
                            ' branch writes that case as a #MM/dd/yyyy# literal, like any other
                            ' full date.
                            varkeywordgendate = 3
                    End Select
                    estdate = 1
                Case "Groupe sanguin"
                    condd &= " patient.gps"
                Case "N° de dossier"
                    ' The file number is the identifiant column when varnumdossier is 0, otherwise
                    ' the numdossier column. The comparison branches test the same flag to write
                    ' the value as a number or as quoted text.
                    If varnumdossier = 0 Then
                        condd &= " patient.identifiant"
                    Else
                        condd &= " patient.numdossier"
                    End If
                Case "Poids"
                    condd &= " patient.poids"
                Case "Pouls"
                    condd &= " patient.pouls"
                Case "Taille"
                    condd &= " patient.taille"
                Case "Tension A. Max."
                    condd &= " patient.tamax"
                Case "Tension A. Min."
                    condd &= " patient.tamin"
                Case "Traitement longue durée"
                    condd &= " tld.texte"
                    varkeywordtld = -1
                Case "Autres prothèses"
                    condd &= " patient.pautres"
                Case "Prothèse dentaire"
                    condd &= " patient.pdent"
                Case "Rang gémellaire"
                    condd &= " patient.ranggem"
                Case Check3D1.Text
                    condd &= " patient.option1"
                Case "N° de Téléphone D."
                    condd &= " patient.tel"
                Case "N° de Téléphone Pro."
                    condd &= " patient.telp"
                Case "N° Matricule INS"
                    condd &= " [INS-C]"
                Case "Nom Protocole"
                    condd &= " protocoles.NomProtocole"
                    satutkeywordgn = True
                Case "Statut VSM"
                    condd &= " patient.dateMAJ_VSM"
                ' Any other label is taken as a patient column name in brackets. Every "]" is
                ' removed so the label cannot end the bracketed name early.
                Case Else
                    condd = condd & " patient.[" & Replace(libonglet, "]", "") & "]"
            End Select

            libcritere = libonglet
            gauge1.PerformStep()
            gauge1.Refresh()
            If UCase(Microsoft.VisualBasic.Left(Grid2.Items(ligne).SubItems(1).Text, 3)) = "PAS" Then
                varcomparateur = Microsoft.VisualBasic.Right(Grid2.Items(ligne).SubItems(1).Text, Len(Grid2.Items(ligne).SubItems(1).Text) - 4)
            Else
                varcomparateur = Grid2.Items(ligne).SubItems(1).Text
            End If
            Cursor.Current = Cursors.WaitCursor

            ' varcondi collects the row's comparison, starting with its operator, so that condd
            ' followed by varcondi forms the predicate. A few cases also rewrite condd to add
            ' parentheses or to clear it.
            If Not sanscondition Then
                varcondi = ""
                Select Case Trim(varcomparateur)
                    Case "Contient"
                        ' Contient on Age gives the same window as "=" on Age. The birth date must
                        ' fall strictly between today's month and day in year Y−age−1 and in year
                        ' Y−age, where Y is the current year. With value 40 this gives <
                        ' #MM/dd/(Y−40)# And dnaiss > #MM/dd/(Y−41)#, with the operator first
                        ' because varcondi is empty here.
                        If libcritere = "Age" Then
                            datelimite2 = Microsoft.VisualBasic.Left(Now.ToString("MM/dd/yyyy"), 5) & "/" & Val(CStr(CDbl(Microsoft.VisualBasic.Right(Now.ToString("MM/dd/yyyy"), 4)) - (Val(varvaleurcomparateur) + 1)))
                            datelimite = Microsoft.VisualBasic.Left(Now.ToString("MM/dd/yyyy"), 5) & "/" & Val(CStr(CDbl(Microsoft.VisualBasic.Right(Now.ToString("MM/dd/yyyy"), 4)) - Val(varvaleurcomparateur)))
                            varcomparant = varcondi
                            varcondi = varcomparant & " < #" & Trim(datelimite) & "# And " & condd & " > #" & Trim(datelimite2) & "#"
                        ElseIf libcritere = "N° de dossier" And varnumdossier = 0 Then
                            varcondi &= " like"
                            varcondi = varcondi & " ""*" & Trim(varvaleurcomparateur) & "*"""
                        Else
                            ' A value of "*" alone means any non-empty text and gives <> ""
                            ' instead of a Like pattern.
                            If Trim(varvaleurcomparateur) = "*" Then
                                varcondi &= " <> """""
                            Else
                                varcondi &= " like"
                                ' For dates, Contient compares parts by Like. Granularity 4 with a
                                ' value whose month is 7 and day 14 gives month(col) like 7 and
                                ' day(col) like 14. Granularity 1 uses year and month in the same
                                ' way, and granularity 2 uses the year number.
                                If estdate = 1 Then
                                    Select Case varkeywordgendate
                                        Case 4
                                            varcondi = varcondi & " " & Month(CDate(varvaleurcomparateur))
                                            varcondi = varcondi & champ2 & " like " & DateAndTime.Day(CDate(varvaleurcomparateur))
                                        Case 2
                                            varcondi = varcondi & " " & ValeurNumeriqueSql(varvaleurcomparateur)
                                        Case 1
                                            varcondi = varcondi & " " & Year(CDate(varvaleurcomparateur))
                                            varcondi = varcondi & champ2 & " like " & Month(CDate(varvaleurcomparateur))
                                        Case Else
                                            ' The full date is rebuilt from a dd/mm/yyyy string by
                                            ' taking characters 4–5, then 1–2, then the last four.
                                            ' The result is in MM/dd/yyyy order, which Jet reads
                                            ' for # literals.
                                            datelimite = Mid(varvaleurcomparateur, 4, 2) & "/" & Microsoft.VisualBasic.Left(varvaleurcomparateur, 2) & "/" & Microsoft.VisualBasic.Right(varvaleurcomparateur, 4)
                                            varcondi = varcondi & " #" & Trim(datelimite) & "#"
                                    End Select
                                Else
                                    ' Labels containing "Nom" or "Prénom" (case-sensitive) pass
                                    ' the value through Function_Renamed.PrepaSQLaccents before it
                                    ' is wrapped in * wildcards. This includes "Nom de jeune
                                    ' fille" and "Nom Protocole".
                                    If libcritere.IndexOf("Nom") >= 0 Or libcritere.IndexOf("Prénom") >= 0 Or libcritere.IndexOf("Prénoms") >= 0 Then varvaleurcomparateur = Function_Renamed.PrepaSQLaccents(varvaleurcomparateur)
                                    varcondi = varcondi & " ""*" & varvaleurcomparateur & "*"""
                                    If keywordordointerne Then conditiontexte2 = conditiontexte2 & " Like ""*" & varvaleurcomparateur & "*"""
                                End If
                            End If
                        End If
                    Case "="
                        Select Case libcritere
                            ' Yes/no fields compare with -1 for Oui and 0 for Non, the Jet values
                            ' of True and False. Any other value adds no comparison.
                            Case Check3D1.Text, "Autorisation trans. dossier", "Toujours ALD"
                                Select Case Trim(varvaleurcomparateur)
                                    Case "Oui"
                                        varcondi &= " =-1"
                                    Case "Non"
                                        varcondi &= " =0"
                                End Select
                            ' Text-coded fields map masculin and féminin to "H" and "F", and Oui
                            ' to "1". Non matches empty text or Null, which needs an opening
                            ' parenthesis before condd: ( patient.pdent = "" Or  patient.pdent Is
                            ' Null).
                            Case "Lentilles", "Prothèse dentaire", "Sexe"
                                Select Case Trim(varvaleurcomparateur)
                                    Case "masculin"
                                        varcondi &= " = ""H"""
                                    Case "féminin"
                                        varcondi &= " = ""F"""
                                    Case "Oui"
                                        varcondi &= " = ""1"""
                                    Case "Non"
                                        varcondi = varcondi & " = """" Or " & condd & " Is Null)"
                                        condd = " (" & condd
                                End Select
                            ' Oui means any non-empty text. Non means empty text or Null, built
                            ' with the same parenthesis as above.
                            Case "Ald", "Convention", "Allaitement"
                                Select Case Trim(varvaleurcomparateur)
                                    Case "Oui"
                                        varcondi &= " <> """""
                                    Case "Non"
                                        varcondi = varcondi & " = """" Or " & condd & " Is Null)"
                                        condd = " (" & condd
                                End Select
                            Case "Age"
                                datelimite2 = Microsoft.VisualBasic.Left(Now.ToString("MM/dd/yyyy"), 5) & "/" & Val(CStr(CDbl(Microsoft.VisualBasic.Right(Now.ToString("MM/dd/yyyy"), 4)) - (Val(varvaleurcomparateur) + 1)))
                                datelimite = Microsoft.VisualBasic.Left(Now.ToString("MM/dd/yyyy"), 5) & "/" & Val(CStr(CDbl(Microsoft.VisualBasic.Right(Now.ToString("MM/dd/yyyy"), 4)) - Val(varvaleurcomparateur)))
                                varcomparant = varcondi
                                varcondi = varcomparant & " < #" & Trim(datelimite) & "# And " & condd & " > #" & Trim(datelimite2) & "#"
                            Case "Correspondance (type)"
                                ' The type is compared as a number, and 0 also accepts Null: (
                                ' correspondance.type = 0 Or correspondance.type Is Null). A
                                ' non-numeric value makes CDbl throw. This loop runs before the
                                ' Try below, so that exception leaves the method.
                                varcondi = varcondi & " = " & ValeurNumeriqueSql(varvaleurcomparateur)
                                If CDbl(varvaleurcomparateur) = 0 Then
                                    varcondi = varcondi & " Or" & champ2 & " Is Null)"
                                    condd = " (" & condd
                                End If
                            Case "Date de traitement début", "Date de traitement fin"
                                ' A treatment-date row adds no predicate of its own, so the "And "
                                ' left by the previous row is cut off. This row's own connector
                                ' then takes its place at the end of the loop.
                                If Microsoft.VisualBasic.Right(conditionsfinales, 4) = "And " Then conditionsfinales = Microsoft.VisualBasic.Left(conditionsfinales, Len(conditionsfinales) - 4)
                            ' The ATC row gets no comparison here. Its predicate text is swapped
                            ' after the loop for a list of CIP codes.
                            Case "Prescription classes ATC"
                            Case "Prescription pathologie (par Libellé)"
                                varcondi = varcondi & " = """ & varvaleurcomparateur & """"
                            Case "Prescription pathologie (par Code)"
                                varcondi = varcondi & " = """ & varvaleurcomparateur & """"
                            Case "Statut VSM"
                                ' GetPrivateProfileInt reads freqMajAutoVSM from the options
                                ' section of the ini file named by tcecini, with 0 when the key is
                                ' missing. The limit is that many days before now. With 30, a
                                ' dateMAJ_VSM less than 30 days old is Valide, and an older or
                                ' Null one is Expiré. condd is cleared because varcondi already
                                ' contains the column.
                                Dim frequencevsm As Integer = DeclareCS32.GetPrivateProfileInt("options", "freqMajAutoVSM", 0, structures_publiques_generales.tcecini)
                                Dim datelimitevsm As Date = DateAdd(DateInterval.Day, 0 - frequencevsm, DateTime.Now)
                                varcomparant = condd
                                Select Case Trim(varvaleurcomparateur)
                                    Case "Expiré"
                                        varcondi = "(" & varcomparant & " < #" & datelimitevsm & "# Or " & condd & " Is Null)"
                                    Case "Valide"
                                        varcondi = "(" & varcomparant & " >= #" & datelimitevsm & "#)"
                                End Select
                                condd = ""
                            Case Else
                                ' A value ending in "*" is treated as a Like pattern and used as
                                ' typed.
                                If Microsoft.VisualBasic.Right(Trim(varvaleurcomparateur), 1) = "*" Then
                                    varcondi = varcondi & " Like """ & Trim(varvaleurcomparateur) & """"
                                    If keywordordointerne Then conditiontexte2 = conditiontexte2 & " Like """ & Trim(varvaleurcomparateur) & """"
                                Else
                                    ' Dates with "=" compare month and day, year and month, a bare
                                    ' year, or a full #MM/dd/yyyy# literal. Convert.ToDateTime
                                    ' parses the value under the current culture.
                                    If estdate = 1 Then
                                        Select Case varkeywordgendate
                                            Case 4
                                                varcondi = varcondi & " = " & Month(CDate(varvaleurcomparateur))
                                                varcondi = varcondi & champ2 & " = " & DateAndTime.Day(CDate(varvaleurcomparateur))
                                            Case 2
                                                varcondi = varcondi & " = " & ValeurNumeriqueSql(varvaleurcomparateur)
                                            Case 1
                                                varcondi = varcondi & " = " & Year(CDate(varvaleurcomparateur))
                                                varcondi = varcondi & champ2 & " = " & Month(CDate(varvaleurcomparateur))
                                            Case 3
                                                varcondi = varcondi & " = #" & Convert.ToDateTime(varvaleurcomparateur).ToString("MM/dd/yyyy") & "#"
                                            Case Else
                                                varcondi = varcondi & " = #" & Convert.ToDateTime(varvaleurcomparateur).ToString("MM/dd/yyyy") & "#"
                                        End Select
                                    Else
                                        ' Doctor rows and file numbers read from identifiant are
                                        ' written as numbers. Every other value is quoted as text.
                                        If valeurnumerique <> 0 Then
                                            varcondi = varcondi & " =" & ValeurNumeriqueSql(varvaleurcomparateur)
                                        Else
                                            If libcritere = "N° de dossier" And varnumdossier = 0 Then
                                                varcondi = varcondi & " = " & ValeurNumeriqueSql(varvaleurcomparateur)
                                            Else
                                                varcondi = varcondi & " = """ & varvaleurcomparateur & """"
                                                If keywordordointerne Then conditiontexte2 = conditiontexte2 & " = """ & varvaleurcomparateur & """"
                                            End If
                                        End If
                                    End If
                                End If
                        End Select
                    Case "vide"
                        ' "vide" on a date matches the zero date #00:00:00#, and on text matches
                        ' the empty string through Like "". With "Pas vide", the NOT placed
                        ' earlier inverts the test.
                        If estdate = 1 Then
                            varcondi &= " = #00:00:00#"
                        Else
                            varcondi = varcondi & " Like """ & """"
                            If keywordordointerne Then conditiontexte2 = conditiontexte2 & " Like """ & """"
                        End If
                    Case Else
                        ' Ordering operators such as <, >, <= and >= are written as typed, except
                        ' where a case below changes them.
                        comparateur = Trim(varcomparateur)
                        Select Case libcritere
                            ' Age flips the operator because an older patient has an earlier birth
                            ' date. For example, Age > 40 becomes dnaiss < #MM/dd/(Y−40)#. The
                            ' zero date is excluded so that patients without a birth date do not
                            ' match.
                            Case "Age"
                                Select Case comparateur
                                    Case ">"
                                        comparateur = "<"
                                    Case "<"
                                        comparateur = ">"
                                    Case ">="
                                        comparateur = "<="
                                    Case "<="
                                        comparateur = ">="
                                End Select
                                datelimite = Microsoft.VisualBasic.Left(Now.ToString("MM/dd/yyyy"), 5) & "/" & Val(CStr(CDbl(Microsoft.VisualBasic.Right(Now.ToString("MM/dd/yyyy"), 4)) - Val(varvaleurcomparateur)))
                                varcondi = varcondi & " " & comparateur & " #" & Trim(datelimite) & "# And" & condd & " <> #00:00:00#"
                            Case "Date de décès"
                                ' Death and modification dates exclude the zero date the same way,
                                ' so an empty date is not taken as earlier than every limit.
                                varcondi = varcondi & " " & comparateur & " #" & Convert.ToDateTime(varvaleurcomparateur).ToString("MM/dd/yyyy") & "# And " & condd & " <> #00:00:00#"
                            Case "Date de modification"
                                varcondi = varcondi & " " & comparateur & " #" & Convert.ToDateTime(varvaleurcomparateur).ToString("MM/dd/yyyy") & "# And " & condd & " <> #00:00:00#"
                            ' As in the "=" branch, the treatment-date row removes the previous
                            ' "And " and contributes only its period bound.
                            Case "Date de traitement début", "Date de traitement fin"
                                If Microsoft.VisualBasic.Right(conditionsfinales, 4) = "And " Then conditionsfinales = Microsoft.VisualBasic.Left(conditionsfinales, Len(conditionsfinales) - 4)
                            Case "Prescription classes ATC"
                            Case "Prescription pathologie (par Libellé)"
                                varcondi = varcondi & " " & comparateur & " """ & varvaleurcomparateur & """"
                            Case "Prescription pathologie (par Code)"
                                varcondi = varcondi & " " & comparateur & " """ & varvaleurcomparateur & """"
                            Case Else
                                ' Granularity 2 compares the year number. Granularity 1 applies
                                ' the same operator to both year and month, so > with month 3 of
                                ' year N gives year(col) > N and month(col) > 3. Any other date
                                ' uses a #MM/dd/yyyy# literal.
                                varcondi = varcondi & " " & comparateur
                                If estdate = 1 Then
                                    Select Case varkeywordgendate
                                        Case 2
                                            varcondi &= ValeurNumeriqueSql(varvaleurcomparateur)
                                        Case 1
                                            varcondi &= Year(CDate(varvaleurcomparateur))
                                            varcondi = varcondi & champ2 & " " & comparateur & " " & Month(CDate(varvaleurcomparateur))
                                        Case Else
                                            varcondi = varcondi & " #" & Convert.ToDateTime(varvaleurcomparateur).ToString("MM/dd/yyyy") & "#"
                                    End Select
                                Else
                                    If libcritere = "N° de dossier" And varnumdossier = 0 Then
                                        varcondi &= ValeurNumeriqueSql(varvaleurcomparateur)
                                    Else
                                        If valeurnumerique <> 0 Then
                                            varcondi &= ValeurNumeriqueSql(varvaleurcomparateur)
                                        Else
                                            varcondi = varcondi & " """ & varvaleurcomparateur & """"
                                            If keywordordointerne Then conditiontexte2 = conditiontexte2 & " " & comparateur & " """ & varvaleurcomparateur & """"
                                        End If
                                    End If
                                End If
                        End Select
                End Select
            End If

            gauge1.PerformStep()
            gauge1.Refresh()
            ' The "Tous téléphones" comparison is repeated over telp and telsup0 to telsup7,
            ' joined by Or. One number therefore matches in any of those nine columns.
            If libtel <> "" Then
                condd = condd & " patient.telp" & varcondi & " Or "
                condd = condd & " patient.telsup0" & varcondi & " Or "
                condd = condd & " patient.telsup1" & varcondi & " Or "
                condd = condd & " patient.telsup2" & varcondi & " Or "
                condd = condd & " patient.telsup3" & varcondi & " Or "
                condd = condd & " patient.telsup4" & varcondi & " Or "
                condd = condd & " patient.telsup5" & varcondi & " Or "
                condd = condd & " patient.telsup6" & varcondi & " Or "
                condd = condd & " patient.telsup7" & varcondi
            Else
                condd &= varcondi
            End If
            ' The texte2 alternative is appended right after the texte test, and the flag is reset
            ' so later rows do not extend it.
            If keywordordointerne Then
                keywordordointerne = False
                condd &= conditiontexte2
                conditiontexte2 = ""
            End If
            ' The ATC row's predicate text is recorded so that it can be found in the final clause
            ' and replaced by the CIP code list.
            If libcritere = "Prescription classes ATC" Then conditionatc = " S_Dictionnaire.libelle" & varcondi
            Condition_and_or = Trim(Grid2.Items(ligne).SubItems(3).Text)
            ' The opening parenthesis goes before NOT and the column. Each "-)-" prefix on the
            ' connector adds one closing parenthesis after the predicate.
            condd = parenthese & condd
            Do While Microsoft.VisualBasic.Left(Trim(Condition_and_or), 3) = "-)-"
                Condition_and_or = Microsoft.VisualBasic.Right(Trim(Condition_and_or), Len(Trim(Condition_and_or)) - 3)
                condd &= " ) "
            Loop
            ' Et and Ou link the row to the next one, and Fin ends the clause. Any other connector
            ' text leaves the row out of conditionsfinales.
            Select Case Condition_and_or
                Case "Et"
                    conditionsfinales = conditionsfinales & condd & " And "
                Case "Ou"
                    conditionsfinales = conditionsfinales & condd & " Or "
                Case "Fin"
                    conditionsfinales = conditionsfinales & condd & " "
            End Select
        Next

        condd = conditionsfinales
        ' stringdef holds filters appended after the parenthesized criteria. The archivage test
        ' comes from varchive through Function_Renamed.bool2string, and the dictionary and
        ' prescription line blocks below add their own tests.
        stringdef = " And  patient.archivage=" & Function_Renamed.bool2string(varchive) & " "

        ' Form-level state is reset for a new load. vload stays 1 until the list is filled, or
        ' until an error ends the search.
        Me.Tag = 0
        vartimer = 0
        vdownup = 1
        vload = 1

        Try
            ' The FROM clause starts as patient alone. Each dictionary block below replaces it and
            ' SelectMsg completely, so when several of their flags are raised, the last block in
            ' this order wins.
            querry = "patient"
            If keywordordodictionary = True Then
                ' Structured history joins patient to S_DonneePatient and S_Dictionnaire. The
                ' entries marked supprime are left out through stringdef.
                querry = "  (S_Dictionnaire INNER JOIN (patient INNER JOIN S_DonneePatient On patient.identifiant = S_DonneePatient.idpatient) On S_Dictionnaire.id = S_DonneePatient.iddictionnaire)"
                stringdef = stringdef + " And S_DonneePatient.supprime=False "
            End If
            If keywordord = True Then
                SelectMsg = ", S_Dictionnaire.libelle "
                ' Pathology by label or code joins patient to S_Ordo, S_DonneeOrdo and
                ' S_Dictionnaire. The matched label or code is added to the selected columns.
                querry = " ((S_DonneeOrdo INNER JOIN S_Dictionnaire ON S_DonneeOrdo.iddictionnaire = S_Dictionnaire.id) INNER JOIN (patient INNER JOIN S_Ordo ON patient.identifiant = S_Ordo.idpatient) ON S_DonneeOrdo.idordo = S_Ordo.id) "
            End If
            If keywordordocode = True Then
                SelectMsg = ", S_Dictionnaire.Code "
                querry = " ((S_DonneeOrdo INNER JOIN S_Dictionnaire ON S_DonneeOrdo.iddictionnaire = S_Dictionnaire.id) INNER JOIN (patient INNER JOIN S_Ordo ON patient.identifiant = S_Ordo.idpatient) ON S_DonneeOrdo.idordo = S_Ordo.id) "
            End If
            If Keywordprecdoliblign = True Then
                SelectMsg = ", S_Dictionnaire.libelle, S_ligneordo.datedebut, S_ligneordo.datefin "
                querry = "  ((S_DonneeOrdo INNER JOIN S_Dictionnaire On S_DonneeOrdo.iddictionnaire = S_Dictionnaire.id) INNER JOIN S_LigneOrdo On S_DonneeOrdo.idligneordo = S_LigneOrdo.id) INNER JOIN patient On S_LigneOrdo.idpatient = patient.identifiant"
                ' The line filter keeps lines not marked supprime whose period overlaps the search
                ' period. A line is dropped only if it starts after the period end or ends before
                ' the period start. With the default bounds, every line dated between 1990 and
                ' 3999 passes.
                stringdef = stringdef + " And S_ligneordo.supprime=False And Not (((S_LigneOrdo.datedebut)>" & dateformatfinperiode & ") Or ((S_LigneOrdo.datefin)<" & dateformatdebutperiode & ")) "
            End If
            If Keywordprecdocode = True Then
                SelectMsg = ", S_ligneordo.* "
                ' The ATC criterion joins S_LigneOrdo only. Its value is resolved below into CIP
                ' codes compared with S_ligneordo.code.
                querry = " S_LigneOrdo INNER JOIN patient On S_LigneOrdo.idpatient = patient.identifiant"
                stringdef = stringdef + " And S_ligneordo.supprime=False And Not (((S_LigneOrdo.datedebut)>" & dateformatfinperiode & ") Or ((S_LigneOrdo.datefin)<" & dateformatdebutperiode & ")) "

                Dim classesATC(0) As bcb.Type_Classe
                Dim sousclasses(0) As bcb.Type_Classe
                Dim soussousclasses(0) As bcb.Type_Classe
                Dim specialites(0) As bcb.Type_Classe
                Dim listecip(0) As String
                Dim nbclasses As Long
                Dim ligneclasse As Long
                Dim ligneatc As Long
                Dim indexsousclasse As Long
                Dim nbsoussousclasses As Long
                Dim nbcip As Long
                Dim indexclasse As Long
                Dim codeclasse As String = ""
                Dim coderetour As Integer
                Dim drapeau1 As Boolean
                Dim drapeau2 As Boolean
                Dim libelleclasse As String

                ' A value of three characters or fewer is not looked up. listecip then stays
                ' empty, and the criterion becomes IN ('').
                If Len(varvaleurcomparateur) > 3 Then
                    codeclasse = UCase(varvaleurcomparateur)
                    If IxraNix.Divers.iscodeclasseatc(varvaleurcomparateur) Then
                        ' Each bcb lookup returns a count that is passed through
                        ' S_BCB.S_BCB_Erreur and read back from coderetour.
                        ' S_BCB_resultattotableautypeclasse is then applied to the filled array.
                        ' Results of mode 0 calls are read through Classe, and results of mode 1
                        ' calls through cip.
                        nbclasses = bcb.RechercheClasseATC_Bcb(varvaleurcomparateur, classesATC, 0)
                        coderetour = nbclasses
                        drapeau1 = True
                        drapeau2 = False
                        S_BCB.S_BCB_Erreur(coderetour, drapeau1, drapeau2)
                        nbclasses = coderetour
                        S_BCB.S_BCB_resultattotableautypeclasse(classesATC)
                        ' Each class found is expanded into subclasses, and the specialties of
                        ' every subclass are collected. A subclass that still has subclasses only
                        ' shows a message. A class with no subclasses has its specialties
                        ' collected directly.
                        If nbclasses > 0 Then
                            For ligneclasse = 0 To nbclasses - 1
                                sousclasses = New bcb.Type_Classe(0) {}
                                ligneatc = bcb.RechercheClasseATC_Bcb(classesATC(ligneclasse).Classe, sousclasses, 0)
                                coderetour = ligneatc
                                drapeau2 = True
                                drapeau1 = False
                                S_BCB.S_BCB_Erreur(coderetour, drapeau2, drapeau1)
                                ligneatc = coderetour
                                S_BCB.S_BCB_resultattotableautypeclasse(sousclasses)
                                If ligneatc > 0 Then
                                    soussousclasses = New bcb.Type_Classe(0) {}
                                    For indexsousclasse = 0 To ligneatc - 1
                                        nbsoussousclasses = bcb.RechercheClasseATC_Bcb(sousclasses(indexsousclasse).Classe, soussousclasses, 0)
                                        If nbsoussousclasses > 0 Then
                                            MsgBox("il y a encore des sous classes")
                                        Else
                                            For indexclasse = 0 To UBound(sousclasses)
                                                specialites = New bcb.Type_Classe(0) {}
                                                nbcip = bcb.RechercheClasseATC_Bcb(sousclasses(indexclasse).Classe, specialites, 1)
                                                coderetour = nbcip
                                                drapeau1 = True
                                                drapeau2 = False
                                                S_BCB.S_BCB_Erreur(coderetour, drapeau1, drapeau2)
                                                nbcip = coderetour
                                                S_BCB.S_BCB_resultattotableautypeclasse(specialites)
                                                If nbcip > 0 Then
                                                    For ligneatc = 0 To nbcip - 1
                                                        ' listecip grows by one slot per CIP. Slot 0 is
                                                        ' never filled, so codes start at index 1, which the
                                                        ' IN list below relies on.
                                                        ReDim Preserve listecip(UBound(listecip) + 1)
                                                        listecip(UBound(listecip)) = specialites(ligneatc).cip
                                                    Next
                                                End If
                                            Next
                                        End If
                                    Next
                                Else
                                    For indexclasse = 0 To UBound(classesATC)
                                        specialites = New bcb.Type_Classe(0) {}
                                        nbcip = bcb.RechercheClasseATC_Bcb(classesATC(indexclasse).Classe, specialites, 1)
                                        coderetour = nbcip
                                        drapeau2 = True
                                        drapeau1 = False
                                        S_BCB.S_BCB_Erreur(coderetour, drapeau2, drapeau1)
                                        nbcip = coderetour
                                        S_BCB.S_BCB_resultattotableautypeclasse(specialites)
                                        If nbcip > 0 Then
                                            For ligneatc = 0 To nbcip - 1
                                                ReDim Preserve listecip(UBound(listecip) + 1)
                                                listecip(UBound(listecip)) = specialites(ligneatc).cip
                                            Next
                                        End If
                                    Next
                                End If
                            Next
                        Else
                            ' When the code yields no class list, its specialties are requested
                            ' directly with the uppercased code.
                            specialites = New bcb.Type_Classe(0) {}
                            ligneclasse = bcb.RechercheClasseATC_Bcb(codeclasse, specialites, 1)
                            coderetour = ligneclasse
                            drapeau1 = True
                            drapeau2 = False
                            S_BCB.S_BCB_Erreur(coderetour, drapeau1, drapeau2)
                            ligneclasse = coderetour
                            S_BCB.S_BCB_resultattotableautypeclasse(specialites)
                            If ligneclasse > 0 Then
                                For ligneatc = 0 To ligneclasse - 1
                                    ReDim Preserve listecip(UBound(listecip) + 1)
                                    listecip(UBound(listecip)) = specialites(ligneatc).cip
                                Next
                            End If
                        End If
                    Else
                        libelleclasse = ""
                        ' A value that is not an ATC code is looked up by label. The specialties
                        ' of each class found are collected.
                        nbclasses = bcb.RechercheClasseATCLexico_Bcb(varvaleurcomparateur, classesATC, libelleclasse)
                        coderetour = nbclasses
                        drapeau2 = True
                        drapeau1 = False
                        S_BCB.S_BCB_Erreur(coderetour, drapeau2, drapeau1)
                        nbclasses = coderetour
                        S_BCB.S_BCB_resultattotableautypeclasse(classesATC)
                        If nbclasses > 0 Then
                            For indexclasse = 0 To UBound(classesATC)
                                specialites = New bcb.Type_Classe(0) {}
                                ligneclasse = bcb.RechercheClasseATC_Bcb(classesATC(indexclasse).Classe, specialites, 1)
                                coderetour = ligneclasse
                                drapeau1 = True
                                drapeau2 = False
                                S_BCB.S_BCB_Erreur(coderetour, drapeau1, drapeau2)
                                ligneclasse = coderetour
                                S_BCB.S_BCB_resultattotableautypeclasse(specialites)
                                If ligneclasse > 0 Then
                                    For ligneatc = 0 To ligneclasse - 1
                                        ReDim Preserve listecip(UBound(listecip) + 1)
                                        listecip(UBound(listecip)) = specialites(ligneatc).cip
                                    Next
                                End If
                            Next
                        End If
                    End If
                End If
                ' The IN list quotes each code with its single quotes doubled. The loop exits
                ' right after index 3001, so at most 3001 codes are listed. Without any code, the
                ' list is IN (''), which holds only the empty code.
                If UBound(listecip) > 0 Then
                    condd = " S_ligneordo.code IN ("
                    For idcol2099 As Short = 1 To UBound(listecip)
                        If idcol2099 > 1 Then condd = condd & ","
                        condd = condd & "'" & Replace(listecip(idcol2099), "'", "''") & "'"
                        If idcol2099 > 3000 Then
                            Exit For
                        End If
                    Next

                    condd = condd & ") "
                Else
                    condd = " S_ligneordo.code IN ('') "
                End If
                ' Only the ATC predicate recorded in the loop is replaced by the IN list in the
                ' full clause. Every other criterion keeps its text.
                condd = Replace(conditionsfinales, conditionatc, condd)
            End If
            ' Each side table is added with a LEFT JOIN that wraps the previous FROM in
            ' parentheses, the nesting Jet needs for several joins. Patients without rows in that
            ' table are kept, with Null in its columns.
            If varkeywordlien <> 0 Then
                querry = "(" & querry & " LEFT JOIN famille_lien ON patient.identifiant = famille_lien.ident_o)"
            End If

            If varkeywordordo <> 0 Then
                querry = "(" & querry & " LEFT JOIN ordonnance ON patient.identifiant = ordonnance.identifiant)"
            End If


            If satutkeywordgn = True Then
                querry = "(" & querry & " LEFT JOIN Protocoles ON patient.identifiant = Protocoles.identifiant)"
            End If
            If varkeywordtld <> 0 Then
                querry = "(" & querry & " LEFT JOIN tld ON patient.identifiant = tld.identifiant)"
            End If
            If varkeywordcons <> 0 Then
                querry = "(" & querry & " LEFT JOIN consultation ON patient.identifiant = consultation.identifiant)"
            End If
            If varkeywordcmt <> 0 Then
                querry = "(" & querry & " LEFT JOIN correspondance ON patient.identifiant = correspondance.identifiant)"
            End If
            If varkeywordcmtimer <> 0 Then
                querry = "(" & querry & " LEFT JOIN courrier ON patient.identifiant = courrier.identifiant)"
            End If
            If varkeywordcrimer <> 0 Then
                querry = "(" & querry & " LEFT JOIN cro ON patient.identifiant = cro.identifiant)"
            End If
            ' The correspondance date flag joins correspondance only when the title or type
            ' criteria have not already joined it.
            If varkeywordrech <> 0 And varkeywordcmt = 0 Then
                querry = "(" & querry & " LEFT JOIN correspondance ON patient.identifiant = correspondance.identifiant)"
            End If
            If varkeywordobjt <> 0 Then
                querry = "(" & querry & " LEFT JOIN objet ON patient.identifiant = objet.identifiant)"
            End If
            ' Extra doctor aliases use INNER JOIN, so every extra doctor criterion requires a
            ' medtraitant row of its own. For example, varkeywordmedtrt1 = 2 adds medtraitant_1
            ' and medtraitant_2.
            If varkeywordmedtrt <> 0 Then
                querry = "(" & querry & "  LEFT JOIN medtraitant ON patient.identifiant = medtraitant.identgene)"

                If varkeywordmedtrt1 <> 0 Then
                    For idcol2099 As Short = 1 To varkeywordmedtrt1
                        querry = "(" & querry & " INNER JOIN medtraitant AS medtraitant_" & idcol2099 & " ON patient.identifiant = medtraitant_" & idcol2099 & ".identgene)"
                    Next

                End If
            End If
            ' DISTINCTROW is the Jet keyword that omits rows whose underlying source records are
            ' entirely duplicated. It is placed before patient.* and the extra columns from
            ' SelectMsg.
            querry = "SELECT DISTINCTROW patient.* " & SelectMsg & " FROM " & querry & " Where "

            gauge1.PerformStep()
            gauge1.Refresh()


            bt_requete.Enabled = True
            Bt_requetesmall.Enabled = True


            'conversion msg en sql
            bt_requete.Tag = querry & "(" & condd & ")" & stringdef

            Msg = querry & "(" & condd & ")" & stringdef & sqlsort


            'Curseur attente
            Cursor.Current = Cursors.WaitCursor

            ' The dynaset is opened on mydb with dbOptions. A failure here goes to the Catch block
            ' below.
            mydynalist = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

            gauge1.PerformStep()
            gauge1.Refresh()

            Dim chainetel As String = ""
            Dim conversion_Ha_Key As String = ""
            'mise à jour du tableau
            myCache = Nothing ' videcache
            Dim ii As Short
            ' A recordset with both BOF and EOF true has no rows. minute2 is called, the gauge is
            ' set to full and a message is shown, and the list is left as it was.
            If mydynalist.BOF = True And mydynalist.EOF = True Then
                ii = 1
                minute2(ii)
                gauge1.Value = listViewCacheSize
                MsgBox(FlashScreen.ChargerRessource(336), MsgBoxStyle.Information, FlashScreen.ChargerRessource(337))
            Else
                ' The export button reuses the same SQL, and only receives it when rows were
                ' found.
                Bt_exporterliste.Tag = bt_requete.Tag
                'initialisation de la collection
                colPersonnes.Clear()

                'annulation du nombre de ligne avant de les remettres(object ListView de recherche patient)
                ListViewVirtualMode.VirtualListSize = 0

                gauge1.PerformStep()
                gauge1.Refresh()

                ' DAO reports an exact RecordCount for a dynaset only after moving to its last
                ' record. The cursor is then brought back to the first record for the loop.
                mydynalist.MoveLast()
                mydynalist.MoveFirst()
                'remplissage de la collection
                compteurenregistrement = 1

                Dim IncrementLigneListView As Integer  'IncrementLigneListView varaiable d'incrementation de ligne du ListView

                IncrementLigneListView = 0
                'permet de remplir la collection avec tous les enregistrement 
                Do While Not mydynalist.EOF = True

                    Dim VarValueListView_Nom As String = ""
                    Dim VarValueListView_Prenom As String = ""
                    Dim VarValueListView_Dnaiss As String = ""
                    Dim VarValueListView_Secu As String = ""
                    Dim VarValueListView_FcNom As String = ""
                    '------------------------------------------------------
                    If IsDBNull(mydynalist.Fields("nom").Value) = False Then
                        VarValueListView_Nom = Trim(mydynalist.Fields("nom").Value)
                    End If
                    If IsDBNull(mydynalist.Fields("prenom").Value) = False Then
                        VarValueListView_Prenom = Trim(mydynalist.Fields("prenom").Value)
                    End If
                    ' The third list column depends on varlistecol3, compared in upper case with
                    ' resource texts. Whatever is chosen goes into VarValueListView_Dnaiss, which
                    ' is passed as the third Personne argument.
                    Select Case UCase(varlistecol3)
                        Case UCase(FlashScreen.ChargerRessource(347))
                            'Dnaiss

                            If IsDBNull(mydynalist.Fields("dnaiss").Value) = False Then
                                ' A zero date stored as 00:00:00 is shown empty instead of being
                                ' converted.
                                If Not mydynalist.Fields("dnaiss").Value = "00:00:00" Then
                                    VarValueListView_Dnaiss = Convert.ToDateTime(Trim(mydynalist.Fields("dnaiss").Value)).ToString("dd/MM/yyyy")
                                End If
                            End If
                        Case UCase(FlashScreen.ChargerRessource(348))
                            'CP
                            If IsDBNull(mydynalist.Fields("CP").Value) = False Then
                                VarValueListView_Dnaiss = Trim(mydynalist.Fields("CP").Value)
                            End If
                        Case UCase(FlashScreen.ChargerRessource(343))
                            'Tel
                            If IsDBNull(mydynalist.Fields("tel").Value) = False Then
                                VarValueListView_Dnaiss = Trim(mydynalist.Fields("tel").Value)
                            End If
                        Case UCase(FlashScreen.ChargerRessource(344))
                            'Tel2
                            If ontjointtelz Then
                                If IsDBNull(mydynalist.Fields("telsup7").Value) = False Then
                                    If Microsoft.VisualBasic.Left(Function_Renamed.replacecaractère(mydynalist.Fields("telsup7").Value, " ", ""), cmtaille) = chainetel Then
                                        VarValueListView_Secu = mydynalist.Fields("telsup7").Value
                                    End If
                                End If
                                If IsDBNull(mydynalist.Fields("telsup6").Value) = False Then
                                    If Microsoft.VisualBasic.Left(Function_Renamed.replacecaractère(mydynalist.Fields("telsup6").Value, " ", ""), cmtaille) = chainetel Then
                                        VarValueListView_Secu = mydynalist.Fields("telsup6").Value
                                    End If
                                End If
                                If IsDBNull(mydynalist.Fields("telsup5").Value) = False Then
                                    If Microsoft.VisualBasic.Left(Function_Renamed.replacecaractère(mydynalist.Fields("telsup5").Value, " ", ""), cmtaille) = chainetel Then
                                        VarValueListView_Secu = mydynalist.Fields("telsup5").Value
                                    End If
                                End If
                                If IsDBNull(mydynalist.Fields("telsup4").Value) = False Then
                                    If Microsoft.VisualBasic.Left(Function_Renamed.replacecaractère(mydynalist.Fields("telsup4").Value, " ", ""), cmtaille) = chainetel Then
                                        VarValueListView_Secu = mydynalist.Fields("telsup4").Value
                                    End If
                                End If
                                If IsDBNull(mydynalist.Fields("telsup3").Value) = False Then
                                    If Microsoft.VisualBasic.Left(Function_Renamed.replacecaractère(mydynalist.Fields("telsup3").Value, " ", ""), cmtaille) = chainetel Then
                                        VarValueListView_Secu = mydynalist.Fields("telsup3").Value
                                    End If
                                End If
                                If IsDBNull(mydynalist.Fields("telsup2").Value) = False Then
                                    If Microsoft.VisualBasic.Left(Function_Renamed.replacecaractère(mydynalist.Fields("telsup2").Value, " ", ""), cmtaille) = chainetel Then
                                        VarValueListView_Secu = mydynalist.Fields("telsup2").Value
                                    End If
                                End If
                                If IsDBNull(mydynalist.Fields("telsup1").Value) = False Then
                                    If Microsoft.VisualBasic.Left(Function_Renamed.replacecaractère(mydynalist.Fields("telsup1").Value, " ", ""), cmtaille) = chainetel Then
                                        VarValueListView_Secu = mydynalist.Fields("telsup1").Value
                                    End If
                                End If
                                If IsDBNull(mydynalist.Fields("telsup0").Value) = False Then
                                    If Microsoft.VisualBasic.Left(Function_Renamed.replacecaractère(mydynalist.Fields("telsup0").Value, " ", ""), cmtaille) = chainetel Then
                                        VarValueListView_Secu = mydynalist.Fields("telsup0").Value
                                    End If
                                End If
                                If IsDBNull(mydynalist.Fields("telp").Value) = False Then
                                    If Microsoft.VisualBasic.Left(Function_Renamed.replacecaractère(mydynalist.Fields("telp").Value, " ", ""), cmtaille) = chainetel Then
                                        VarValueListView_Secu = mydynalist.Fields("telp").Value
                                    End If
                                End If
                                If IsDBNull(mydynalist.Fields("tel").Value) = False Then
                                    If Microsoft.VisualBasic.Left(Function_Renamed.replacecaractère(mydynalist.Fields("tel").Value, " ", ""), cmtaille) = chainetel Then
                                        VarValueListView_Secu = mydynalist.Fields("tel").Value
                                    End If
                                End If
                            Else
                                If IsDBNull(mydynalist.Fields("tel").Value) = False Then
                                    VarValueListView_Dnaiss = Trim(mydynalist.Fields("tel").Value)
                                End If
                            End If
                        Case UCase(FlashScreen.ChargerRessource(345))
                            'DateCoche
                            If IsDBNull(mydynalist.Fields("datecoche").Value) = False Then
                                If Not mydynalist.Fields("datecoche").Value = "00:00:00" Then
                                    ' The check date is shown with the time first, then the day in
                                    ' dd/MM/yyyy.
                                    VarValueListView_Dnaiss = Convert.ToDateTime(Trim(mydynalist.Fields("datecoche").Value)).ToString("HH:mm:ss  dd/MM/yyyy")
                                End If
                            End If
                        Case UCase(FlashScreen.ChargerRessource(346))
                            'numid
                            If varnumdossier = 0 Then
                                VarValueListView_Dnaiss = Trim(mydynalist.Fields("Identifiant").Value)
                            Else
                                If IsDBNull(mydynalist.Fields("numdossier").Value) = False Then
                                    VarValueListView_Dnaiss = Trim(mydynalist.Fields("numdossier").Value)
                                End If
                            End If
                        Case UCase(FlashScreen.ChargerRessource(401))
                            'ins
                            If IsDBNull(mydynalist.Fields("INS-A").Value) = False Then
                                VarValueListView_Dnaiss = Trim(mydynalist.Fields("INS-A").Value)
                            End If
                        Case UCase(FlashScreen.ChargerRessource(405))
                            'sexe
                            If IsDBNull(mydynalist.Fields("sexe").Value) = False Then
                                VarValueListView_Dnaiss = Trim(mydynalist.Fields("sexe").Value)
                            End If
                    End Select

                    ' The fourth Personne argument always receives the record's identifiant.
                    VarValueListView_Secu = Trim(mydynalist.Fields("Identifiant").Value)
                    ' An fcnom equal to -2147483648 (0 − 2^31) is left empty, and any other value
                    ' is shown trimmed.
                    If Not CDbl(Trim(mydynalist.Fields("fcnom").Value)) = 0 - 2 ^ 31 Then
                        VarValueListView_FcNom = Trim(mydynalist.Fields("fcnom").Value)
                    End If

                    ' With g_SEGUR set, the birth date is also passed as the eighth argument in
                    ' dd/MM/yyyy. This happens when its text is longer than 8 characters and
                    ' IsDate accepts it; otherwise that argument is empty.
                    If g_SEGUR = True Then
                        Dim VarValueListView_Dentree As String = ""
                        Dim VarValue As String = ""
                        If IsDBNull(mydynalist.Fields("dnaiss").Value) = False Then
                            VarValue = Trim(mydynalist.Fields("dnaiss").Value)
                        End If
                        '------------------------------------------------------
                        If VarValue.Length > 8 Then
                            If IsDate(VarValue) = True Then
                                VarValueListView_Dentree = Convert.ToDateTime(Trim(VarValue)).ToString("dd/MM/yyyy")
                            End If
                        End If

                        colPersonnes.Add(New Personne(VarValueListView_Nom, VarValueListView_Prenom, VarValueListView_Dnaiss, VarValueListView_Secu, VarValueListView_FcNom, "", "", VarValueListView_Dentree, ""))
                    Else
                        colPersonnes.Add(New Personne(VarValueListView_Nom, VarValueListView_Prenom, VarValueListView_Dnaiss, VarValueListView_Secu, VarValueListView_FcNom, "", "", "", ""))
                    End If
                    '------------------------------------------------------

                    'remplissage de la collection
                    mydynalist.MoveNext() 'incrementation compteur requete
                    'compteur incrementation ligne listview
                    IncrementLigneListView = IncrementLigneListView + 1
                Loop
                ' The status label shows the record count followed by a resource text, and
                ' g_requete records that a search has produced rows.
                If mydynalist.RecordCount <> 0 Then
                    SSlabelEtatListe.Text = mydynalist.RecordCount & FlashScreen.ChargerRessource(333)
                    g_requete = True
                End If

                'chargement collection dans listview
                ListViewVirtualMode.VirtualMode = True
                ' In virtual mode, the list view asks for items through the handlers, and
                ' VirtualListSize tells it how many rows colPersonnes holds.
                ListViewVirtualMode.VirtualListSize = colPersonnes.Count
                ' handlerAdded makes the handlers attach only on the first search. Attaching them
                ' again on each search would call every handler once per attachment.
                If handlerAdded = False Then
                    AddHandler ListViewVirtualMode.CacheVirtualItems, AddressOf OnCacheVirtualItems
                    AddHandler ListViewVirtualMode.RetrieveVirtualItem, AddressOf OnRetriveVirtualItem
                    handlerAdded = True
                End If


                vdpoint = 1
                vrowold = 0
                gauge1.Value = listViewCacheSize
                gauge1.Refresh()
            End If

            gauge1.Value = listViewCacheSize
            ' Print and export controls, in the toolbar, the menu and on the form, are enabled
            ' only when the list has rows.
            If ListViewVirtualMode.VirtualListSize > 0 Then
                'Toolbar (imprimer) actif

                TSB_Button_enabled(MDIForm1.ToolStrip1, "imprimer", True)

                'menu actif (imprimer)
                MDIForm1._menufichier_13.Enabled = True
                Bt_imprimerliste.Enabled = True
                Bt_exporterliste.Enabled = True
                Bt_exporterdossier.Enabled = True
            Else
                'toolbar inactif (imprimer) 
                TSB_Button_enabled(MDIForm1.ToolStrip1, "imprimer", False)

                'menu inactif (imprimer)
                MDIForm1._menufichier_13.Enabled = False
                Bt_imprimerliste.Enabled = False
                Bt_exporterliste.Enabled = False
                Bt_exporterdossier.Enabled = False
            End If


            'nombre total de ligne
            nombre.Text = ListViewVirtualMode.VirtualListSize

            '----------------------------------------------------------
            vload = 0
            ' minute2 is called with 1 on both the empty and the filled result paths.
            ii = 1

            minute2(ii)
            gauge1.Value = 0

            Cursor.Current = Cursors.Default
            ' Success returns here, so the reset lines after the Try run only after an exception.
            Exit Sub
        Catch ex As Exception
            gauge1.Value = listViewCacheSize
            ' In VB.NET the Err object is filled from the caught exception. Error number 6 is
            ' shown as too many answers, and any other number is shown with a request to check the
            ' criteria.
            Select Case Err.Number
                Case 6
                    MsgBox("Trop de réponses, affiner votre recherche.", MsgBoxStyle.OkOnly, "Attention")
                Case Else
                    MsgBox("Erreur n°:" & Err.Number & " Vérifier les critères de recherche.", MsgBoxStyle.Information, "Attention")
            End Select
        End Try
        Cursor.Current = Cursors.Default
        vload = 0
        gauge1.Value = 0
    End Sub

    ''' <summary>
    ''' Parses the text with CDbl under the current culture, then writes it with the invariant
    ''' culture so the SQL gets a dot separator. Under a comma-decimal culture, "72,5" becomes
    ''' "72.5". Non-numeric text throws an InvalidCastException.
    ''' </summary>
    Private Shared Function ValeurNumeriqueSql(ByVal valeur As String) As String
        Return CDbl(Trim(valeur)).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
