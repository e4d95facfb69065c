' Loads a patient's clinical data from the DAO database into the shared BCB_Patient structure and
' turns codes from the bcb drug library into display text for prescriptions. S_BCB_ChargerPatient
' reads either the patient's current record or the row of a saved prescription (S_Ordo). It
' derives age, height in centimetres, weight, body mass index, body surface, pregnancy,
' breastfeeding and renal clearance, then passes a control date to S_BCB_ChargerDonneesPatient.
' Most S_BCB_LireLibelle branches make a library lookup call and then fetch its text into a buffer
' sized by GetLenString_Bcb. Option Strict Off lets the Object and IIf values below convert
' implicitly.
Option Strict Off
Option Explicit On

Imports DAO
Imports System.Text.Json
Imports Teleservices.fonctionsCommunes
Partial Module S_BCB

    '============================================================================
    '=
    '=     Constantes
    '=
    '============================================================================
    Public Const S_BCB_TITRE As String = "Interface IxraNix/Banque Claude Bernard"


    '=================================================================================
    '=
    '=      Variables globales
    '=
    '=================================================================================

    '============================================================================
    '=
    '=      Charger en mémoire les données du patient
    '=
    '============================================================================
    Public Function S_BCB_ChargerPatient(ByRef basePatient As DAO.Database,
                                         ByRef nopatient As Integer, ByRef noordostruct As Integer) As Boolean
        ' Returns False only when the patient or the requested prescription is missing, after
        ' showing an error and closing whatever was opened; otherwise it returns True. When
        ' noordostruct is 0, the measurements come from the patient record and the control date is
        ' the zero date. Otherwise they come from that prescription's S_Ordo row. Title, names and
        ' sex are read from the patient record in both cases, so rspatient stays open until they
        ' have been copied.
        Dim rspatient As DAO.Recordset, RSordo As DAO.Recordset
        Dim taillemetre As String, poidskilos As String, creatinine As String
        Dim dnaiss As DAO.Field, dateAmeno As DAO.Field, Datecontrole As Date
        Dim Sexe As String, InsuffisanceHepatique2 As DAO.Field, allaitement2 As DAO.Field

        ' The identifier is concatenated into the SQL text; nopatient is an Integer, so only a
        ' number can end up there.
        rspatient = basePatient.OpenRecordset("select * from patient where identifiant = " & nopatient, RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        If rspatient.EOF Then
            MsgBox("Impossible de charger le patient " & nopatient & " : dossier introuvable", MsgBoxStyle.Critical,
                   S_BCB_TITRE)
            S_BCB_ChargerPatient = False
            rspatient.Close()
            rspatient = Nothing
            Exit Function
        End If
        ' 0 means there is no saved prescription, so the patient's current record is used.
        If noordostruct = 0 Then
            taillemetre = videsinull(rspatient.Fields(("taille")))
            poidskilos = videsinull(rspatient.Fields(("poids")))
            creatinine = videsinull(rspatient.Fields(("creatinine")))
            ' Date.FromOADate(0) is the OLE Automation base date (30 December 1899). This code
            ' uses it as its "no date" value, the same value the birth date is tested against
            ' below.
            Datecontrole = Date.FromOADate(0)
            dnaiss = rspatient.Fields(("dnaiss"))
            dateAmeno = rspatient.Fields(("dateameno"))
            Sexe = videsinull(rspatient.Fields(("sexe")))
            dateAmeno = rspatient.Fields(("dateameno"))
            allaitement2 = rspatient.Fields(("allaitement"))
            dateAmeno = rspatient.Fields(("dateameno"))
            InsuffisanceHepatique2 = rspatient.Fields(("insuffisancehepatique"))
        Else
            ' Prescription branch: birth date, height, weight, breastfeeding, last period, liver
            ' and creatinine values are those stored with that prescription.
            RSordo = basePatient.OpenRecordset("select * from S_Ordo where id = " & noordostruct,
                                               RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            If RSordo.EOF Then
                MsgBox("Impossible de charger les données patient de l'ordonnance " & noordostruct &
                       " : ordonnance introuvable", MsgBoxStyle.Critical, S_BCB_TITRE)
                S_BCB_ChargerPatient = False
                RSordo.Close()
                RSordo = Nothing
                rspatient.Close()
                rspatient = Nothing
                Exit Function
            End If
            dnaiss = RSordo.Fields(("dnaiss"))
            taillemetre = videsinull(RSordo.Fields(("taille")))
            poidskilos = videsinull(RSordo.Fields(("poids")))
            ' Sex is still taken from the patient record in this branch; the prescription row is
            ' not read for it.
            Sexe = videsinull(rspatient.Fields(("sexe")))
            allaitement2 = RSordo.Fields(("allaitement"))
            dateAmeno = RSordo.Fields(("dateameno"))
            InsuffisanceHepatique2 = RSordo.Fields(("insuffisancehepatique"))
            creatinine = videsinull(RSordo.Fields(("creatinine")))
            ' The control date falls back to the prescription date when the row has no control
            ' date.
            Datecontrole = IIf(IsDBNull(CType(RSordo.Fields(("datecontrole")), _Field).Value),
                         CType(RSordo.Fields(("dateordo")), _Field).Value,
                         CType(RSordo.Fields(("datecontrole")), _Field).Value)
            RSordo.Close()
            RSordo = Nothing
        End If


        ' The shared BCB_Patient receives the database handle and the patient identifier along
        ' with the derived values below.
        BCB_Patient.BaseIxraNix = basePatient
        BCB_Patient.Identifiant = nopatient
        BCB_Patient.Titre = videsinull(rspatient.Fields(("titre")))
        BCB_Patient.nom = (CType(rspatient.Fields(("nom")), _Field).Value)
        BCB_Patient.prenom = (CType(rspatient.Fields(("prenom")), _Field).Value)
        BCB_Patient.Datenaissance = S_DateZeroSiNulle(dnaiss)
        ' Age is only computed when the birth date is not the zero date. DateDiff by month counts
        ' month boundaries crossed, so a child born on 31 January has AgeMois 1 on 1 February.
        ' Otherwise the age label reads "AGE INCONNU".
        If Not IsDBNull(BCB_Patient.Datenaissance) And BCB_Patient.Datenaissance <> Date.FromOADate(0) Then
            BCB_Patient.AgeMois = DateDiff(DateInterval.Month, BCB_Patient.Datenaissance, Now)
            BCB_Patient.LibelleAge = ecartdate(Convert.ToDateTime(CType(dnaiss, _Field).Value).ToString("dd/MM/yyyy"), "", 1, 0)
        Else
            BCB_Patient.AgeMois = 0
            BCB_Patient.LibelleAge = "AGE INCONNU"
        End If
        ' Height is stored in metres as text. The dot is turned into a comma so the conversion
        ' reads it as a decimal, and the result is scaled to centimetres: "1.75" becomes 1,75 and
        ' then 175. An empty height gives 0, which later makes the body surface empty.
        If videsinothing(taillemetre) <> "" Then
            BCB_Patient.tailleCm = CDbl(Format(Replace(taillemetre, ".", ","), "fixed")) * 100
        Else
            BCB_Patient.tailleCm = 0
        End If
        ' Weight in kilograms gets the same dot-to-comma conversion, so "68.5" gives 68.5; an
        ' empty weight gives 0.
        If videsinothing(poidskilos) <> "" Then
            BCB_Patient.poidsKg = CSng(Replace(poidskilos, ".", ","))
        Else
            BCB_Patient.poidsKg = 0
        End If
        If Not IsDBNull(taillemetre) And Not IsDBNull(poidskilos) Then
            ' The body mass index is computed from the comma-decimal texts, not from the converted
            ' numbers.
            BCB_Patient.IMC = IMC(Replace(poidskilos, ".", ","), Replace(taillemetre, ".", ","))
        Else
            BCB_Patient.IMC = ""
        End If

        ' Uses the converted weight and height, so a 0 for either yields an empty string.
        BCB_Patient.SurfaceCorporelle = S_BCB_CalculerSurfaceCorporelle(BCB_Patient.poidsKg, BCB_Patient.tailleCm)
        ' The record stores women as "F" and men as "H"; these become "F" and "M". Anything else,
        ' including an empty value, becomes a single space.
        If videsinothing(Sexe) = "F" Then
            BCB_Patient.Sexe = "F"
        ElseIf videsinothing(Sexe) = "H" Then
            BCB_Patient.Sexe = "M"
        Else
            BCB_Patient.Sexe = " "
        End If
        ' Only a man is forced to no breastfeeding and no pregnancy; a patient of unknown sex ("
        ' ") goes through the same checks as a woman.
        If BCB_Patient.Sexe = "M" Then
            BCB_Patient.Allaitement = 0
            BCB_Patient.Grossesse = 0
            BCB_Patient.SemainesGrossesse = 0
        Else
            Try
                ' Breastfeeding is 1 only when the field's numeric value is exactly 1; null, any
                ' other value or a read error gives 0.
                If IsDBNull(CType(allaitement2, _Field).Value) Then
                    BCB_Patient.Allaitement = 0
                Else
                    BCB_Patient.Allaitement =
                        IIf(Val(CType(allaitement2, _Field).Value) = 1, 1, 0)
                End If
            Catch ex As Exception
                BCB_Patient.Allaitement = 0
            End Try

            Try
                ' Any last-period date marks a pregnancy, counted in weeks by DateDiff on calendar
                ' week boundaries up to today. Past 50 weeks the date is treated as stale: a date
                ' 20 weeks back gives Grossesse 1 and 20 weeks, while one 60 weeks back gives 0
                ' and 0. A read error also gives 0 and 0.
                If Not IsDBNull(CType(dateAmeno, _Field).Value) Then
                    BCB_Patient.Grossesse = 1
                    BCB_Patient.SemainesGrossesse =
                        DateDiff(DateInterval.WeekOfYear, CType(dateAmeno, _Field).Value, Now)
                    If BCB_Patient.SemainesGrossesse > 50 Then
                        BCB_Patient.Grossesse = 0
                        BCB_Patient.SemainesGrossesse = 0
                    End If
                Else
                    BCB_Patient.Grossesse = 0
                    BCB_Patient.SemainesGrossesse = 0
                End If
            Catch ex As Exception
                BCB_Patient.Grossesse = 0
                BCB_Patient.SemainesGrossesse = 0
            End Try
        End If
        Try
            ' Liver insufficiency keeps the field's raw value when it is not empty; empty, null or
            ' a read error leaves an empty string.
            If videsinull(InsuffisanceHepatique2) <> "" Then
                BCB_Patient.InsuffisanceHepatique = CType(InsuffisanceHepatique2, _Field).Value
            Else
                BCB_Patient.InsuffisanceHepatique = ""
            End If
        Catch ex As Exception
            BCB_Patient.InsuffisanceHepatique = ""
        End Try
        ' Clearance is only computed when a creatinine value is present. It uses the converted
        ' weight as text, whether the patient is male, and the birth date as text; without
        ' creatinine it is empty.
        If videsinothing(creatinine) <> "" Then
            BCB_Patient.ClairanceCreatinine = CLAIRANCE(creatinine, Str(BCB_Patient.poidsKg), BCB_Patient.Sexe = "M",
                                                        BCB_Patient.Datenaissance.ToString)
            BCB_Patient.ClairanceCreatinine = BCB_Patient.ClairanceCreatinine
        Else
            BCB_Patient.ClairanceCreatinine = ""
        End If

        ' rspatient is closed only now, after title, name and first name were read from it.
        rspatient.Close()
        rspatient = Nothing

        ' The three lists are reset to a single empty slot so nothing from a previously loaded
        ' patient remains before S_BCB_ChargerDonneesPatient runs.
        ReDim BCB_Patient.Pathologies(0)
        ReDim BCB_Patient.allergies(0)
        ReDim BCB_Patient.TraitementsEC(0)

        ' The control date passed here is the zero date for a current record, and the
        ' prescription's control or prescription date otherwise.
        S_BCB_ChargerDonneesPatient(basePatient, nopatient, Datecontrole)

        S_BCB_ChargerPatient = True

    End Function

    '============================================================================
    '=
    '=      Créer l'identifiant BCB de l'utilisateur
    '=
    '============================================================================
    Public Function S_BCB_CreerIdentifiant(ByRef libelle As String) As String
        ' Upper-cases the label and keeps only characters from "A" to "Z" and from "0" to "9".
        ' Spaces, punctuation and anything outside those ranges are dropped: "Dr. Jean-Marc 2"
        ' gives "DRJEANMARC2", and an empty label gives "".
        Dim i As Integer
        Dim lettre As String

        lettre = ""
        S_BCB_CreerIdentifiant = ""
        For i = 1 To Len(libelle)
            lettre = UCase(Mid(libelle, i, 1))
            If lettre >= "A" And lettre <= "Z" Then
                S_BCB_CreerIdentifiant = S_BCB_CreerIdentifiant & lettre
            ElseIf lettre >= "0" And lettre <= "9" Then
                S_BCB_CreerIdentifiant = S_BCB_CreerIdentifiant & lettre
            End If
        Next i
    End Function

    '============================================================================
    '=
    '=      Obtenir le libellé d'un élément de la base BCB
    '=
    '============================================================================
    Public Function S_BCB_LireLibelle(ByRef typ As eLibelle, ByRef Code As Object,
                                      Optional l_Qte As Long = 0) As String
        ' Returns the display text for a library code, with typ choosing which text. Results are
        ' usually read in two steps: the lookup call, then GetLenString_Bcb gives the length of
        ' the pending text, a buffer of that many spaces is filled by GetString_Bcb, and the
        ' fields inside it are separated by "@". Unknown typ values give "".
        Dim ret As Integer
        Dim res As String = "", res1 As String = "", res2 As String = ""
        Dim resType_Identifiant2 As bcb.Type_Identifiant2
        resType_Identifiant2.Conditionnement = ""
        resType_Identifiant2.LibelleAbrege = ""
        resType_Identifiant2.Dosage = ""
        resType_Identifiant2.forme = ""
        Dim listeres() As String
        Dim resType_Identifiant As bcb.Type_Identifiant
        resType_Identifiant = New bcb.Type_Identifiant
        Dim resDC1 As String = "", resDC2 As String = "", resDC3 As String = ""
        Dim retTrace As Integer
        Dim trace As String = ""
        S_BCB_LireLibelle = ""
        Dim listetrace() As String

        Select Case CType(typ, eLibelle)
            Case eLibelle.Produit

                ' The "affichagelibelle" key of the BCB section in the ini file (default 1)
                ' selects the product wording. 1 shows the common-name translation and falls back
                ' to the product label; 2 shows the translation followed by commercial details in
                ' parentheses; 0 shows the product label only. Any other value leaves the result
                ' empty.
                Select Case GetPrivateProfileInt("BCB", "affichagelibelle", 1, Filenameini)
                    Case 1
                        ret = bcb.TraductionDC_Bcb(CStr(Code), resDC1, resDC2, resDC3)
                        ' A positive return means a translation text is pending. It must hold at
                        ' least three "@" fields, and the second one is the name shown.
                        If ret > 0 Then
                            trace = Space(bcb.GetLenString_Bcb())
                            retTrace = bcb.GetString_Bcb(trace)
                            listetrace = Split(trace, "@")
                            resDC2 = listetrace(1)
                            resDC1 = listetrace(0)
                            resDC3 = listetrace(2)
                        End If
                        ' An empty second field or a "Traduction impossible" text falls back to
                        ' the product label, whose buffer must hold at least four "@" fields.
                        If resDC2 = "" Or resDC2.Contains("Traduction impossible") Then
                            ret = bcb.IdentifiantProduit_Bcb(CStr(Code), resType_Identifiant)
                            res = Space(bcb.GetLenString_Bcb())
                            ret = bcb.GetString_Bcb(res)
                            listeres = Split(res, "@")
                            resType_Identifiant.Libelle = listeres(0)
                            resType_Identifiant.UnitePresentation = listeres(1)
                            resType_Identifiant.UnitePrise1 = listeres(2)
                            resType_Identifiant.UnitePrise2 = listeres(3)
                            S_BCB_LireLibelle = resType_Identifiant.Libelle
                        Else
                            S_BCB_LireLibelle = resDC2
                        End If

                    Case 2
                        ret = bcb.TraductionDC_Bcb(CStr(Code), resDC1, resDC2, resDC3)
                        If ret > 0 Then
                            trace = Space(bcb.GetLenString_Bcb())
                            retTrace = bcb.GetString_Bcb(trace)
                            listetrace = Split(trace, "@")
                            resDC2 = listetrace(1)
                            resDC1 = listetrace(0)
                            resDC3 = listetrace(2)
                        End If
                        If resDC2 <> "" And Not resDC2.Contains("Traduction impossible") Then
                            ret = bcb.LibelleProduitDetail_Bcb(CStr(Code), res, res1, res2)
                            ' When the translation already contains a parenthesis, the text up to
                            ' and including the first "(" is kept and the commercial details
                            ' replace the rest: "AAA (BBB)" with details r, r1, r2 becomes "AAA (r
                            ' r1 r2)". Without a parenthesis, the details are appended in a new
                            ' one.
                            If InStr(1, resDC2, "(") <> 0 And
                               (res.Length > 0 Or res1.Length > 0 Or res2.Length > 0) Then
                                S_BCB_LireLibelle = Mid(resDC2, 1, InStr(1, resDC2, "(")) & res & " " & res1 & " " & res2 & ")"
                            Else
                                S_BCB_LireLibelle = resDC2 & " (" & res & " " & res1 & " " & res2 & ")"
                            End If
                        Else
                            ret = bcb.IdentifiantProduit_Bcb(CStr(Code), resType_Identifiant)
                            res = Space(bcb.GetLenString_Bcb())
                            ret = bcb.GetString_Bcb(res)
                            listeres = Split(res, "@")
                            resType_Identifiant.Libelle = listeres(0)
                            resType_Identifiant.UnitePresentation = listeres(1)
                            resType_Identifiant.UnitePrise1 = listeres(2)
                            resType_Identifiant.UnitePrise2 = listeres(3)
                            S_BCB_LireLibelle = resType_Identifiant.Libelle
                        End If
                    Case 0
                        ret = bcb.IdentifiantProduit_Bcb(CStr(Code), resType_Identifiant)
                        res = Space(bcb.GetLenString_Bcb())
                        ret = bcb.GetString_Bcb(res)
                        listeres = Split(res, "@")
                        resType_Identifiant.Libelle = listeres(0)
                        resType_Identifiant.UnitePresentation = listeres(1)
                        resType_Identifiant.UnitePrise1 = listeres(2)
                        resType_Identifiant.UnitePrise2 = listeres(3)
                        S_BCB_LireLibelle = resType_Identifiant.Libelle
                End Select

            Case eLibelle.Commercial
                ' Commercial text joins the first two detail outputs; only
                ' CommercialAvecConditionnement below also appends the third.
                ret = bcb.LibelleProduitDetail_Bcb(CStr(Code), res, res1, res2)
                S_BCB_LireLibelle = res & " " & res1

            Case eLibelle.CommercialAvecConditionnement
                ret = bcb.LibelleProduitDetail_Bcb(CStr(Code), res, res1, res2)
                S_BCB_LireLibelle = res & " " & res1 & " " & res2

            Case eLibelle.abrege
                Select Case GetPrivateProfileInt("BCB", "affichagelibelle", 1, Filenameini)
                    Case 1
                        ' The abbreviated variant passes Nothing for the three outputs and reads
                        ' only the pending buffer text.
                        ret = bcb.TraductionDC_Bcb(CStr(Code), Nothing, Nothing, Nothing)
                        If ret > 0 Then
                            trace = Space(bcb.GetLenString_Bcb())
                            retTrace = bcb.GetString_Bcb(trace)
                            listetrace = Split(trace, "@")
                            S_BCB_LireLibelle = listetrace(1)

                            ' If the translation is refused, the plain product label is fetched
                            ' instead and kept as raw buffer text.
                            If S_BCB_LireLibelle.IndexOf("Traduction impossible") >= 0 Then
                                ret = bcb.LibelleProduit_Bcb(CStr(Code), Nothing)
                                If ret > 0 Then
                                    trace = Space(bcb.GetLenString_Bcb())
                                    retTrace = bcb.GetString_Bcb(trace)
                                    S_BCB_LireLibelle = trace
                                End If
                            End If
                        Else
                            ' With no translation, S_BCB_resultattotypeidentifiant fills the
                            ' identifier structure only when the lookup succeeded; otherwise
                            ' Libelle keeps the value New gave it.
                            ret = bcb.IdentifiantProduit_Bcb(CStr(Code), resType_Identifiant)
                            If ret > 0 Then S_BCB_resultattotypeidentifiant(resType_Identifiant)
                            S_BCB_LireLibelle = resType_Identifiant.Libelle
                        End If
                    Case 2
                        ret = bcb.TraductionDC_Bcb(CStr(Code), Nothing, Nothing, Nothing)
                        If ret > 0 Then
                            trace = Space(bcb.GetLenString_Bcb())
                            retTrace = bcb.GetString_Bcb(trace)
                            listetrace = Split(trace, "@")
                            resDC2 = listetrace(1)
                        End If
                        If resDC2 <> "" And Not resDC2.Contains("Traduction impossible") Then
                            Dim Type_Identifiant22 As New bcb.Type_Identifiant2
                            ret = bcb.IdentifiantProduit2_Bcb(CStr(Code), Type_Identifiant22)
                            If ret > 0 Then S_BCB_resultattotypeposodec(resType_Identifiant2)

                            ' Same parenthesis rule as for products, but the inserted details are
                            ' the abbreviated label, dosage and form.
                            If InStr(1, resDC2, "(") <> 0 Then
                                S_BCB_LireLibelle = Mid(resDC2, 1, InStr(1, resDC2, "(")) &
                                                    resType_Identifiant2.LibelleAbrege & " " &
                                                    resType_Identifiant2.Dosage & " " &
                                                    resType_Identifiant2.forme & ")"
                            Else
                                S_BCB_LireLibelle = resDC2 &
                                                    " (" & resType_Identifiant2.LibelleAbrege & " " &
                                                    resType_Identifiant2.Dosage & " " & resType_Identifiant2.forme & ")"
                            End If
                        Else
                            ret = bcb.IdentifiantProduit_Bcb(CStr(Code), resType_Identifiant)
                            If ret > 0 Then S_BCB_resultattotypeidentifiant(resType_Identifiant)
                            S_BCB_LireLibelle = resType_Identifiant.Libelle
                        End If

                    Case 0
                        ret = bcb.IdentifiantProduit_Bcb(CStr(Code), resType_Identifiant)
                        If ret > 0 Then S_BCB_resultattotypeidentifiant(resType_Identifiant)
                        S_BCB_LireLibelle = resType_Identifiant.Libelle

                End Select

            Case eLibelle.AbregeAvecConditionnement
                ' Abbreviated label, dosage, form and conditionnement are joined with spaces. They
                ' start as empty strings, so when nothing fills them the result is three spaces.
                ret = bcb.IdentifiantProduit2_Bcb(CStr(Code), resType_Identifiant2)
                If ret > 0 Then S_BCB_resultattotypeposodec(resType_Identifiant2)
                S_BCB_LireLibelle = resType_Identifiant2.LibelleAbrege & " " & resType_Identifiant2.Dosage & " " &
                                    resType_Identifiant2.forme & " " & resType_Identifiant2.Conditionnement

            Case eLibelle.duree
                ' The trailing null character left in the buffer is removed. "s" is added for
                ' quantities above 1, so a unit "semaine" with l_Qte 3 reads "semaines"; the
                ' default l_Qte of 0, or 1, leaves it singular.
                Dim code2 As Integer = CInt(Code)
                ret = bcb.LibelleDurees_Bcb(code2, Nothing)
                res = Space(bcb.GetLenString_Bcb())
                ret = bcb.GetString_Bcb(res)
                S_BCB_LireLibelle = res
                If Right(S_BCB_LireLibelle, 1) = vbNullChar Then
                    S_BCB_LireLibelle = Left(S_BCB_LireLibelle, Len(S_BCB_LireLibelle) - 1)
                End If

                If l_Qte > 1 Then
                    S_BCB_LireLibelle &= "s"
                End If

            Case eLibelle.Moment
                ' Moment and specification texts are returned straight from the buffer, without
                ' removing a trailing null character.
                ret = bcb.LibelleMoment_Bcb(CInt(Code), res)
                res = Space(bcb.GetLenString_Bcb())
                ret = bcb.GetString_Bcb(res)
                S_BCB_LireLibelle = res

            Case eLibelle.specification
                ret = bcb.LibelleSpecification_Bcb(CInt(Code), res)
                res = Space(bcb.GetLenString_Bcb())
                ret = bcb.GetString_Bcb(res)
                S_BCB_LireLibelle = res

            Case eLibelle.UnitePrise
                ' Code 0 means no unit and gives "". Otherwise the library's unit list is
                ' converted and its first entry used, trimmed only when the list has a single
                ' element. The same "s" plural rule as for durations applies.
                If Code = 0 Then
                    S_BCB_LireLibelle = ""
                Else
                    Dim codeN As Integer = CInt(Code)
                    Dim refList As S_BCB.type_typelibelleuniteprise() = Nothing
                    ret = bcb.LibelleUnitePrise_Bcb(codeN, Nothing)
                    ret = S_BCB_resultattotableautypelibelleuniteprise(refList)
                    If UBound(refList) = 0 Then
                        S_BCB_LireLibelle = Trim(refList(0).libelle)
                    Else
                        S_BCB_LireLibelle = refList(0).libelle
                    End If

                    If l_Qte > 1 Then
                        S_BCB_LireLibelle &= "s"
                    End If
                End If

            Case eLibelle.DCI
                ' The DCI text is the second "@" field of the translation. If the translation call
                ' does not return a positive value, the product label is used instead.
                ret = bcb.TraductionDC_Bcb(CStr(Code), resDC1, resDC2, resDC3)
                If ret > 0 Then
                    trace = Space(bcb.GetLenString_Bcb())
                    retTrace = bcb.GetString_Bcb(trace)
                    listetrace = Split(trace, "@")
                    resDC2 = listetrace(1)
                    resDC1 = listetrace(0)
                    resDC3 = listetrace(2)
                Else
                    ret = bcb.IdentifiantProduit_Bcb(CStr(Code), resType_Identifiant)
                    If ret > 0 Then S_BCB_resultattotypeidentifiant(resType_Identifiant)
                    resDC2 = resType_Identifiant.Libelle
                End If

                S_BCB_LireLibelle = resDC2

            Case Else
                S_BCB_LireLibelle = ""
        End Select
    End Function

    '============================================================================
    '=
    '=      Charger une liste de choix de posologie
    '=
    '============================================================================
    Public Function S_BCB_ChargerListePosologie(ByRef typ As eListePosologie, ByRef c As ComboBox) As String
        ' Empties the combo box and fills it with ValueDescriptionPair items (library code,
        ' label); the function returns "" in every case. typesmatins holds, from index 1, the
        ' seven common intake moments to list first; index 0 is unused.
        c.Items.Clear()
        Dim ret As Integer, n As Integer
        Dim rs() As bcb.Type_Tableau
        Dim typesmatins(7) As String

        typesmatins(1) = "le matin"
        typesmatins(2) = "le midi"
        typesmatins(3) = "le soir"
        typesmatins(4) = "matin et midi"
        typesmatins(5) = "matin et soir"
        typesmatins(6) = "matin, midi et soir"
        typesmatins(7) = "midi et soir"
        S_BCB_ChargerListePosologie = ""

        Select Case typ
            Case eListePosologie.pMoment
                'Charger les moments de base
                ReDim rs(0)
                ret = bcb.PosoMoments_Bcb(Nothing)
                If ret > 0 Then
                    '  On charge la liste des moments
                    ret = S_BCB_resultattotableautypetableau(rs)

                    ' The first pass adds, in the library's order, only moments whose label
                    ' matches one of the seven phrases ignoring case; the second pass adds every
                    ' other moment after them. Both passes run from 0 to UBound(rs) - 1. ret is
                    ' reused as the loop index, so the library's return value is not kept.
                    For ret = 0 To UBound(rs) - 1
                        For n = 1 To 7
                            If LCase(rs(ret).Libelle) = LCase(typesmatins(n)) Then
                                c.Items.Add(New ValueDescriptionPair(rs(ret).Code, rs(ret).Libelle))
                                Exit For
                            End If
                        Next n
                    Next ret

                    For ret = 0 To UBound(rs) - 1
                        Dim trouve As Boolean = False
                        For n = 1 To 7
                            If LCase(rs(ret).Libelle) = LCase(typesmatins(n)) Then
                                trouve = True
                                Exit For
                            End If
                        Next n
                        If Not trouve Then c.Items.Add(New ValueDescriptionPair(rs(ret).Code, rs(ret).Libelle))
                    Next ret

                End If

            Case eListePosologie.pDuree
                'Charger les durées de base
                ReDim rs(0)
                ret = bcb.PosoDurees_Bcb(rs)

                If ret > 0 Then
                    ret = S_BCB_resultattotableautypetableau(rs)
                    For ret = 0 To UBound(rs)
                        ' Durations with a code of 0 or less are left out of the list.
                        If rs(ret).Code > 0 Then
                            c.Items.Add(New ValueDescriptionPair(rs(ret).Code, rs(ret).Libelle))
                        End If
                    Next ret
                End If
        End Select
    End Function

    '============================================================================
    '=
    '=     Lire un fichier binaire dans une chaine
    '=
    '============================================================================
    Public Function S_BCB_LireFichierBinaire(ByRef FileName As String, ByRef FileHandle As Short) As String
        Dim Contenu As String
        Dim LongueurFichier As Integer

        ' Reads the whole file into one string: FileLen gives the length, then that many
        ' characters are read through the caller-supplied file number, which must not already be
        ' open. The file is closed before returning, and a missing file makes FileLen throw before
        ' anything is opened.
        LongueurFichier = CInt(FileLen(FileName))
        FileOpen(FileHandle, FileName, OpenMode.Binary)
        Contenu = InputString(FileHandle, LongueurFichier)
        FileClose(FileHandle)

        S_BCB_LireFichierBinaire = Contenu
    End Function

    '============================================================================
    '=
    '=   Calculer surface corporelle
    '=
    '============================================================================
    Public Function S_BCB_CalculerSurfaceCorporelle(ByRef poidsKg As Single, ByRef tailleCm As Integer) As String
        ' Computes body surface with the Du Bois formula, 0.007184 × height^0.725 × weight^0.425,
        ' with height in cm and weight in kg. The result has two decimals in "Fixed" format, using
        ' the current culture's separator; for example, 170 cm and 70 kg give about 1.81. A 0 for
        ' either input returns "" rather than 0.
        If poidsKg = 0 Or tailleCm = 0 Then
            S_BCB_CalculerSurfaceCorporelle = ""
        Else
            Dim surface As Single
            surface = CSng(0.007184 * Math.Pow(tailleCm, 0.725) * Math.Pow(poidsKg, 0.425))
            S_BCB_CalculerSurfaceCorporelle = Format(surface, "Fixed")
        End If
    End Function
End Module
