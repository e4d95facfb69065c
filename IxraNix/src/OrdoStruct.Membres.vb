' Members of OrdoStruct that its code and Form4ord call: settings, the modified/check state of
' the prescription, durations, type prescriptions and renewed lines.
Partial Friend Class OrdoStruct
    Inherits System.Windows.Forms.UserControl

    Public AvecSupprimes As Boolean
    Public SansLignesSurGrid As Boolean
    ''' <summary>Table of the simple type prescriptions (vtb_comboexamen).</summary>
    Public TableOrdoTypeSimple As String = ""
    Public VerificationEnContinu As Boolean

    ''' <summary>Vidal alerts pending; TimerWarning makes btnVidal blink while set.</summary>
    Private AlertesVidal As Boolean
    ''' <summary>Blink phases of btnBCB (dh) and btnVidal (di).</summary>
    Private dh As Boolean
    Private di As Boolean

    ''' <summary>Tells the host (Form4ord) that the prescription changed.</summary>
    Private Sub OrdonnanceEstModifiee()
        RaiseEvent OrdoEstModifiee(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Checks the prescription in BCB (interactions, contraindications...) when BCB is linked,
    ''' and makes the BCB button blink while alerts are pending. Returns the number of alerts.
    ''' </summary>
    Public Function VerifierOrdonnance(ByVal AvecMessage As Boolean, ByVal VerifierTout As Boolean) As Integer
        Dim nbAlertes As Integer = 0
        If AvecBCB And (VerifierTout Or VerificationEnContinu) Then
            ReporterModificationsDansBCB()
            nbAlertes = S_BCB.S_BCB_VerifierOrdonnance()
            If AvecMessage And nbAlertes > 0 Then
                MsgBox("La vérification de l'ordonnance signale " & nbAlertes & " alerte(s).", MsgBoxStyle.Exclamation)
            End If
        End If
        AlertesBCb = nbAlertes > 0
        TimerWarning.Enabled = AlertesBCb Or AlertesVidal
        Return nbAlertes
    End Function

    ''' <summary>
    ''' End of a treatment: the start date plus the duration (N minutes, H hours, J days, S weeks,
    ''' M months, A years) counted once more for each renewal. A long-term treatment (TLC) or a
    ''' line without duration ends at the start date.
    ''' </summary>
    Private Function CalculerDateFin(ByVal DateDebut As Date, ByVal duree As Short, ByVal Duree_En As String, ByVal TLC As Boolean, ByVal NbRenouv As String, ByVal Defaut As String) As Date
        Dim total As Integer
        If TLC Or duree <= 0 Or Duree_En = "" Then Return DateDebut
        total = CalculerDureeAvecRenouvellement(duree, NbRenouv)
        Select Case UCase(Duree_En)
            Case "N" : Return DateDebut.AddMinutes(total)
            Case "H" : Return DateDebut.AddHours(total)
            Case "J" : Return DateDebut.AddDays(total)
            Case "S" : Return DateDebut.AddDays(7 * total)
            Case "M" : Return DateDebut.AddMonths(total)
            Case "A" : Return DateDebut.AddYears(total)
        End Select
        Return DateDebut
    End Function

    ''' <summary>The duration counted once for the prescription and once per renewal.</summary>
    Private Function CalculerDureeAvecRenouvellement(ByVal duree As Short, ByVal NbRenouv As String) As Short
        Return CShort(duree * (1 + Math.Max(0, CInt(Val(NbRenouv)))))
    End Function

    ''' <summary>Fills cmbOrdoType with the type prescriptions: structured ones (S_Ordo, typeordo TYPE), then the simple ones.</summary>
    Private Sub ChargerOrdonnancesType()
        Dim rs As DAO.Recordset
        cmbOrdoType.Items.Clear()
        rs = db.OpenRecordset("select id, libelle from S_Ordo where typeordo = 'TYPE' order by libelle", DAO.RecordsetTypeEnum.dbOpenSnapshot, Declaration.dbOptions)
        While Not rs.EOF
            cmbOrdoType.Items.Add(New ValueDescriptionPair(rs.Fields("id").Value, fonctionsCommunes.videsinull(rs.Fields("libelle"))))
            rs.MoveNext()
        End While
        rs.Close()
        If Not OrdoTypeStructSeulement And TableOrdoTypeSimple <> "" Then
            rs = db.OpenRecordset("select * from " & TableOrdoTypeSimple & " order by texte", DAO.RecordsetTypeEnum.dbOpenSnapshot, Declaration.dbOptions)
            While Not rs.EOF
                If Not IsDBNull(rs.Fields("Texte").Value) Then cmbOrdoType.Items.Add(New ValueDescriptionPair(0, Trim(CStr(rs.Fields("Texte").Value))))
                rs.MoveNext()
            End While
            rs.Close()
        End If
    End Sub

    ''' <summary>Deletes the structured type prescription named on BtOrdoType.</summary>
    Private Sub EffacerOrdoType()
        Dim qdf As DAO.QueryDef
        Dim rs As DAO.Recordset
        Dim nom As String = BtOrdoType.Text
        If nom = "" Or nom = "Ordonnance Type" Then Exit Sub
        If MsgBox("Supprimer l'ordonnance type '" & nom & "' ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        qdf = db.CreateQueryDef("", "PARAMETERS pLibelle Text ( 255 ); select * from S_Ordo where typeordo = 'TYPE' and libelle = pLibelle")
        qdf.Parameters("pLibelle").Value = nom
        rs = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
        While Not rs.EOF
            Dim qdl As DAO.QueryDef = db.CreateQueryDef("", "PARAMETERS pId Long; select * from S_LigneOrdo where idordo = pId")
            qdl.Parameters("pId").Value = rs.Fields("id").Value
            Dim rl As DAO.Recordset = qdl.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
            While Not rl.EOF
                rl.Delete()
                rl.MoveNext()
            End While
            rl.Close()
            rs.Delete()
            rs.MoveNext()
        End While
        rs.Close()
        BtOrdoType.Text = "Ordonnance Type"
        ChargerOrdonnancesType()
    End Sub

    ''' <summary>A type prescription can be saved once the prescription has a line.</summary>
    Private Sub PositionnerBoutonOrdoType()
        btnEnrOT.Enabled = UBound(S_General.OrdoStruct_Renamed.Lignes) > 0
    End Sub

    ''' <summary>
    ''' Replaces each "[A_RENOUVELLER]" line that frmOrdoStructAjout inserted by a copy of the stored
    ''' line it names, as a new line of this prescription starting on its date.
    ''' </summary>
    Private Sub InsererLignesRenouvellees()
        Dim i As Integer
        Dim qdf As DAO.QueryDef
        Dim rt As DAO.Recordset
        For i = 1 To UBound(S_General.OrdoStruct_Renamed.Lignes)
            If S_General.OrdoStruct_Renamed.Lignes(i).Libelle = "[A_RENOUVELLER]" Then
                qdf = db.CreateQueryDef("", "PARAMETERS pId Long; select * from S_LigneOrdo where id = pId")
                qdf.Parameters("pId").Value = S_General.OrdoStruct_Renamed.Lignes(i).idLigneOrdo
                rt = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, Declaration.dbOptions)
                If Not rt.EOF Then
                    With S_General.OrdoStruct_Renamed.Lignes(i)
                        .idLigneOrdo = 0
                        .IdOrdo = S_General.OrdoStruct_Renamed.id
                        .IdPatient = IdPatient
                        .BDM = fonctionsCommunes.videsinull(rt("BdM"))
                        .ald = rt("ALD").Value
                        .TLC = rt("TLC").Value
                        .TypeCode = fonctionsCommunes.videsinull(rt("TypeCode"))
                        .Code = fonctionsCommunes.videsinull(rt("Code"))
                        .Libelle = fonctionsCommunes.videsinull(rt("Libelle"))
                        .Posologie = fonctionsCommunes.videsinull(rt("Posologie"))
                        .Commentaire = fonctionsCommunes.videsinull(rt("Commentaire"))
                        .Presentation = fonctionsCommunes.videsinull(rt("Presentation"))
                        .NombreUP = fonctionsCommunes.videsinull(rt("NombreUP"))
                        .NbRenouv = fonctionsCommunes.videsinull(rt("NbRenouv"))
                        .prix = fonctionsCommunes.zerosinullSng(rt("Prix"))
                        .MotifNonSubstitution = fonctionsCommunes.videsinull(rt("MotifNonSubstitution"))
                        .RTU = fonctionsCommunes.zerosinullSng(rt("RTU"))
                        .TrtAntiBio = fonctionsCommunes.zerosinullSng(rt("TrtAntiBio"))
                        .HAMM = fonctionsCommunes.zerosinullSng(rt("HAMM"))
                        .MEX = fonctionsCommunes.zerosinullSng(rt("MEX"))
                        .NonRemb = fonctionsCommunes.zerosinullSng(rt("NonRemb"))
                        .HN = fonctionsCommunes.zerosinullSng(rt("HN"))
                        .libelleLPP = fonctionsCommunes.videsinull(rt("LibelleLPP"))
                        .duree = fonctionsCommunes.zerosinull(rt("Duree"))
                        .Duree_En = fonctionsCommunes.videsinull(rt("Duree_En"))
                        .DateDebut = S_General.OrdoStruct_Renamed.DateOrdo
                        .DateFin = CalculerDateFin(.DateDebut, .duree, .Duree_En, .TLC, .NbRenouv, "")
                        .Renouvelle = False
                        .RenouvellePar = ""
                        .DateRenouvellement = Date.FromOADate(0)
                        .Supprime = False
                        .SupprimePar = ""
                        .DateSuppression = Date.FromOADate(0)
                        ' A BCB line is renewed as a manual line: its BCB posology stays with the old line.
                        If .BDM = "BCB" Then .BDM = ""
                    End With
                End If
                rt.Close()
            End If
        Next
    End Sub

    ''' <summary>Marks the stored lines listed in LignesOrdoRenouv as renewed by the consultant.</summary>
    Private Sub EnregistrerRenouvellements()
        Dim i As Integer
        Dim qdf As DAO.QueryDef
        Dim rt As DAO.Recordset
        For i = 1 To UBound(S_General.LignesOrdoRenouv)
            If S_General.LignesOrdoRenouv(i) > 0 Then
                qdf = db.CreateQueryDef("", "PARAMETERS pId Long; select * from S_LigneOrdo where id = pId")
                qdf.Parameters("pId").Value = S_General.LignesOrdoRenouv(i)
                rt = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
                If Not rt.EOF Then
                    rt.Edit()
                    rt.Fields("Renouvelle").Value = True
                    rt.Fields("RenouvellePar").Value = consultant
                    rt.Fields("DateRenouvellement").Value = Now
                    rt.Update()
                End If
                rt.Close()
            End If
        Next
        ReDim S_General.LignesOrdoRenouv(0)
    End Sub

    ''' <summary>
    ''' Takes back into the lines what was changed in the BCB entry: a BCB line already in the
    ''' prescription is updated, a new one is added at the end.
    ''' </summary>
    Private Sub TraiterModificationsEffectueesDansBCB()
        Dim i, j As Integer
        Dim trouve As Boolean
        For i = 0 To UBound(S_BCB.BCB_Ordonnance.BCB_LigneOrdonnance)
            With S_BCB.BCB_Ordonnance.BCB_LigneOrdonnance(i)
                If .PosoReference.Code_CIP <> "" Or .Libelle <> "" Then
                    trouve = False
                    For j = 1 To UBound(S_General.OrdoStruct_Renamed.Lignes)
                        If S_General.OrdoStruct_Renamed.Lignes(j).idLigneOrdo = .idLigneOrdo And .idLigneOrdo <> 0 Then
                            trouve = True
                            Exit For
                        End If
                    Next
                    If Not trouve Then
                        j = UBound(S_General.OrdoStruct_Renamed.Lignes) + 1
                        ReDim Preserve S_General.OrdoStruct_Renamed.Lignes(j)
                        S_General.OrdoStruct_Renamed.Lignes(j).idLigneOrdo = .idLigneOrdo
                        S_General.OrdoStruct_Renamed.Lignes(j).IdPatient = IdPatient
                        S_General.OrdoStruct_Renamed.Lignes(j).IdOrdo = S_General.OrdoStruct_Renamed.id
                        S_General.OrdoStruct_Renamed.Lignes(j).DateDebut = S_General.OrdoStruct_Renamed.DateOrdo
                        S_General.OrdoStruct_Renamed.Lignes(j).DateRenouvellement = Date.FromOADate(0)
                        S_General.OrdoStruct_Renamed.Lignes(j).DateSuppression = Date.FromOADate(0)
                        ReDim S_General.OrdoStruct_Renamed.Lignes(j).Pathologies(0)
                    End If
                    S_General.OrdoStruct_Renamed.Lignes(j).BDM = "BCB"
                    S_General.OrdoStruct_Renamed.Lignes(j).TypeCode = .TypeCode
                    S_General.OrdoStruct_Renamed.Lignes(j).Code = IIf(.Code <> "", .Code, .PosoReference.Code_CIP)
                    S_General.OrdoStruct_Renamed.Lignes(j).Libelle = .Libelle
                    S_General.OrdoStruct_Renamed.Lignes(j).Posologie = .Posologie
                    S_General.OrdoStruct_Renamed.Lignes(j).Commentaire = .Commentaire
                    S_General.OrdoStruct_Renamed.Lignes(j).Presentation = .Presentation
                    S_General.OrdoStruct_Renamed.Lignes(j).NombreUP = .NombreUP
                    S_General.OrdoStruct_Renamed.Lignes(j).NbRenouv = .NbRenouv
                    S_General.OrdoStruct_Renamed.Lignes(j).prix = .prix
                    S_General.OrdoStruct_Renamed.Lignes(j).MotifNonSubstitution = .MotifNonSubstitution
                    S_General.OrdoStruct_Renamed.Lignes(j).RTU = .RTU
                    S_General.OrdoStruct_Renamed.Lignes(j).TrtAntiBio = .TrtAntiBio
                    S_General.OrdoStruct_Renamed.Lignes(j).HAMM = .HAMM
                    S_General.OrdoStruct_Renamed.Lignes(j).MEX = .MEX
                    S_General.OrdoStruct_Renamed.Lignes(j).NonRemb = .NonRemb
                    S_General.OrdoStruct_Renamed.Lignes(j).HN = .HN
                    S_General.OrdoStruct_Renamed.Lignes(j).codeLPP = .codeLPP
                    S_General.OrdoStruct_Renamed.Lignes(j).libelleLPP = .libelleLPP
                    S_General.OrdoStruct_Renamed.Lignes(j).AAC = .AAC
                    S_General.OrdoStruct_Renamed.Lignes(j).BIO = .BIO
                    S_General.OrdoStruct_Renamed.Lignes(j).PRO = .PRO
                    S_General.OrdoStruct_Renamed.Lignes(j).AAP = .AAP
                    S_General.OrdoStruct_Renamed.Lignes(j).ABS = .ABS
                    S_General.OrdoStruct_Renamed.Lignes(j).PR = .PR
                End If
            End With
        Next
    End Sub

    ''' <summary>Writes the prescription of the host Form4ord to a file (RTF) for sending it; "" when there is none.</summary>
    Private Function imp_ordo_fichier() As String
        Dim f As Form4ord = TryCast(ParentForm, Form4ord)
        If f Is Nothing Then Return ""
        If Trim(f.ordonnance.Text) = "" Then Return ""
        Dim chemin As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ordonnance_" & Format(Now, "yyyyMMddHHmmss") & ".rtf")
        f.ordonnance.SaveFile(chemin, RichTextBoxStreamType.RichText)
        Return chemin
    End Function

End Class
