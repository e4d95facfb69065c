' Members of Form4ord that its code calls and that no file held: the state flags of the screen,
' the list of the prescriptions of the patient (Combodateordo), the drug list (Comboordonnance),
' saving and printing the prescription.
Partial Friend Class Form4ord
    Inherits System.Windows.Forms.Form

    Private AvecBCB As Boolean
    ''' <summary>Number of the drug-database (bizone) setting and its rmo / non-rmo paths, read in load_function.</summary>
    Private varbz As Integer
    Private vrmo As Boolean
    Private vrmos As String = ""
    Private vnonrmos As String = ""
    Private vbizone_tjs As Boolean
    Private vopenordo As Integer
    Private maxido As Integer
    Private varcomboordoprecedente As Integer
    ''' <summary>True when the user may delete an old prescription.</summary>
    Private vsupordoold As Boolean
    Private vcipordo As String = ""
    Private vevidal As String = ""
    Private speremplace As String = ""
    Private lf_Duplicata As Boolean
    Private g_ordo_type As String = ""
    Private g_ordo_MEX As Boolean
    Private g_FichierModeleOrdo As String = ""
    ''' <summary>True while an e-prescription is being printed.</summary>
    Private g_Eordonnance As Boolean

    ''' <summary>Value returned by the last DrawIcon call of the icon panels.</summary>
    Private result As Integer

    ''' <summary>The settings and lists of the screen (load_function).</summary>
    Public Sub load_function_form()
        load_function()
    End Sub

    ''' <summary>What belongs to the patient: his name, prescriptions, structured prescription, history and
    ''' physiological data; the screen hidden by its Fermer is shown again.</summary>
    Public Sub load_function_patient()
        Label7.Text = " " & Form2.nom.Text
        Label6.Text = " " & Form2.Prenom.Text
        If g_droitINS = False Then
            Label7.Text = replace_all(Label7.Text, "*")
            Label6.Text = replace_all(Label6.Text, "*")
        End If
        me_hided = False
        ' The structured prescription, of this patient, shown again (the screen's Fermer hid it).
        loadIni_OrdoStruct()
        comboordoprecedente()
        loadante_patient()
        loadphysio()
    End Sub

    ''' <summary>
    ''' The e-prescription request of the structured prescription: the patient of Form2 (NIR,
    ''' birth date, names), the prescription (date, kind) and its lines. Nothing when the patient has no NIR.
    ''' </summary>
    Private Function creer_EPrescription(ByVal ordo As S_General.T_OrdoStruct) As Teleservices.ePrescriptionService.SE_CREEREPRESCR_SE_CREEREPRESCR
        Dim nir As String = Trim(Replace(Form2.secu.Text, " ", ""))
        If nir = "" Then
            MsgBox("Le numéro de sécurité sociale du patient est nécessaire pour une ePrescription.", MsgBoxStyle.Exclamation, Me.Text)
            Return Nothing
        End If
        Dim demande As New Teleservices.ePrescriptionService.SE_CREEREPRESCR_SE_CREEREPRESCR()
        demande.PATIENT = New Teleservices.ePrescriptionService.PATIENT_EPRESCR()
        demande.PATIENT.NumNIR = Microsoft.VisualBasic.Left(nir, 13)
        demande.PATIENT.Nom = Trim(Form2.nom.Text)
        demande.PATIENT.Prenom = Trim(Form2.Prenom.Text)
        If IsDate(Form2.dnaiss.Text) Then demande.PATIENT.DateNai = CDate(Form2.dnaiss.Text).ToString("yyyy-MM-dd")
        demande.PRESCRIPTION = New Teleservices.ePrescriptionService.PRESCRIPTION_EPRESCR()
        demande.PRESCRIPTION.Numero = ""
        demande.PRESCRIPTION.DatePrescription = ordo.DateOrdo.ToString("yyyy-MM-dd")
        demande.PRESCRIPTION.Type = "PRODUITS_SANTE"
        ' What was prescribed: each line of the structured prescription (index 0 is never a line).
        Dim doc As New Xml.XmlDocument()
        Dim contenu As New List(Of Xml.XmlElement)
        If ordo.Lignes IsNot Nothing Then
            For i As Integer = 1 To UBound(ordo.Lignes)
                If ordo.Lignes(i).Supprime OrElse Trim(ordo.Lignes(i).Libelle) = "" Then Continue For
                Dim ligne As Xml.XmlElement = doc.CreateElement("LIGNE", "urn:siram:eprescription")
                Dim noms() As String = {"Numero", "TypeCode", "Code", "Libelle", "Posologie", "Duree", "NbRenouvellement", "Commentaire"}
                Dim valeurs() As String = {CStr(contenu.Count + 1), ordo.Lignes(i).TypeCode, ordo.Lignes(i).Code, ordo.Lignes(i).Libelle, ordo.Lignes(i).Posologie,
                                           S_General.S_DeterminerLibelleDuree(ordo.Lignes(i).duree, ordo.Lignes(i).Duree_En), ordo.Lignes(i).NbRenouv, ordo.Lignes(i).Commentaire}
                For k As Integer = 0 To UBound(noms)
                    ligne.AppendChild(doc.CreateElement(noms(k), "urn:siram:eprescription")).InnerText = Teleservices.fonctionsCommunes.videsinothing(valeurs(k))
                Next
                contenu.Add(ligne)
            Next
        End If
        demande.Contenu = contenu.ToArray()
        Return demande
    End Function

    ''' <summary>Sends the saved prescription (its RTF) to the patient's DMP as a prescription document (57833-6).</summary>
    Private Sub envoi_ordo_dmp()
        Dim chemin As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ordonnance_" & CStr(OrdonnanceEnCours.NumOrdo) & ".rtf")
        ordonnance.SaveFile(chemin, RichTextBoxStreamType.RichText)
        mCommunication.Envoyer_vers_DMP_commun(chemin, "57833-6", typeDocumentDMP.ordonnance, OrdonnanceEnCours.NumOrdo, "Ordonnance du " & Format(Text1.Value, "dd/MM/yyyy"), False)
    End Sub

    ''' <summary>
    ''' The posology of a line whose prescription goes to a designated pharmacy (narcotics): the
    ''' quantities are written in letters, as such a prescription requires ("2 comprimés" gives
    ''' "deux comprimés"). With GarderChiffres "true" the figures stay in brackets after the words.
    ''' </summary>
    Private Function ModificationLibelle(ByVal texte As String, ByVal GarderChiffres As String) As String
        If texte Is Nothing Then Return ""
        Dim garder As Boolean = LCase(Trim(GarderChiffres)) = "true"
        Return System.Text.RegularExpressions.Regex.Replace(texte, "\d+([.,]\d+)?",
            Function(m As System.Text.RegularExpressions.Match)
                Dim parties As String() = m.Value.Replace(".", ",").Split(","c)
                Dim mots As String = NombreEnLettres(CLng(parties(0)))
                If parties.Length > 1 Then mots &= " virgule " & NombreEnLettres(CLng(parties(1)))
                Return IIf(garder, mots & " (" & m.Value & ")", mots)
            End Function)
    End Function

    ''' <summary>A whole number in French words (up to the billions).</summary>
    Private Shared Function NombreEnLettres(ByVal n As Long) As String
        Dim unites() As String = {"zéro", "un", "deux", "trois", "quatre", "cinq", "six", "sept", "huit", "neuf", "dix", "onze", "douze", "treize", "quatorze", "quinze", "seize", "dix-sept", "dix-huit", "dix-neuf"}
        Dim dizaines() As String = {"", "", "vingt", "trente", "quarante", "cinquante", "soixante", "soixante", "quatre-vingt", "quatre-vingt"}
        If n < 20 Then Return unites(CInt(n))
        If n < 100 Then
            Dim d As Integer = CInt(n \ 10), u As Integer = CInt(n Mod 10)
            If d = 7 Or d = 9 Then Return dizaines(d) & IIf(d = 7 And u = 1, " et ", "-") & unites(10 + u)
            If u = 0 Then Return dizaines(d) & IIf(d = 8, "s", "")
            Return dizaines(d) & IIf(u = 1 And d <> 8, " et ", "-") & unites(u)
        End If
        If n < 1000 Then
            Dim c As Integer = CInt(n \ 100), r As Long = n Mod 100
            Dim t As String = IIf(c = 1, "cent", unites(c) & " cent")
            If r = 0 Then Return t & IIf(c > 1, "s", "")
            Return t & " " & NombreEnLettres(r)
        End If
        If n < 1000000 Then
            Dim m As Long = n \ 1000, r As Long = n Mod 1000
            Dim t As String = IIf(m = 1, "mille", NombreEnLettres(m) & " mille")
            Return IIf(r = 0, t, t & " " & NombreEnLettres(r))
        End If
        If n < 1000000000 Then
            Dim m As Long = n \ 1000000, r As Long = n Mod 1000000
            Dim t As String = NombreEnLettres(m) & IIf(m > 1, " millions", " million")
            Return IIf(r = 0, t, t & " " & NombreEnLettres(r))
        End If
        Dim g As Long = n \ 1000000000, rg As Long = n Mod 1000000000
        Dim tg As String = NombreEnLettres(g) & IIf(g > 1, " milliards", " milliard")
        Return IIf(rg = 0, tg, tg & " " & NombreEnLettres(rg))
    End Function

    ''' <summary>Fills Comboordonnance with the drug list (the table named in vtb_comboordo).</summary>
    Private Sub loadprescription()
        Dim rs As DAO.Recordset
        Comboordonnance.Items.Clear()
        rs = mydb.OpenRecordset("select * from " & vtb_comboordo & " order by texte", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Comboordonnance.BeginUpdate()
        While Not rs.EOF
            If Not IsDBNull(rs.Fields("Texte").Value) Then Comboordonnance.Items.Add(Trim(CStr(rs.Fields("Texte").Value)))
            rs.MoveNext()
        End While
        Comboordonnance.EndUpdate()
        rs.Close()
        Comboordonnance.SelectedIndex = -1
    End Sub

    ''' <summary>Reads one stored prescription (its two parts) into a RichTextBox, after what it holds.</summary>
    Private Sub AjouterOrdonnanceStockee(ByVal identordonnance As String, ByVal zone As RichTextBox, ByVal avecDate As Boolean)
        Dim qdf As DAO.QueryDef
        Dim rs As DAO.Recordset
        If Trim(identordonnance) = "" Then Exit Sub
        qdf = mydb.CreateQueryDef("", "PARAMETERS pId Long; select * from ordonnance where identordonnance = pId")
        qdf.Parameters("pId").Value = Val(identordonnance)
        rs = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        If Not rs.EOF Then
            If avecDate And Not IsDBNull(rs.Fields("Date").Value) Then
                add_richtextbox(zone, "", "Ordonnance du " & Format(rs.Fields("Date").Value, "dd/MM/yyyy"), True, 1, 1)
            End If
            add_richtextbox(zone, fonctionsCommunes.videsinull(rs.Fields("Rtf")), fonctionsCommunes.videsinull(rs.Fields("Texte")), True, 0, 0)
            If Not IsDBNull(rs.Fields("texte2").Value) Then
                add_richtextbox(zone, fonctionsCommunes.videsinull(rs.Fields("rtf2")), fonctionsCommunes.videsinull(rs.Fields("texte2")), True, 1, 0)
            End If
        End If
        rs.Close()
    End Sub

    ''' <summary>Shows the prescription chosen in Combodateordo.</summary>
    Private Sub Combodateordo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combodateordo.SelectedIndexChanged
        If Combodateordo.SelectedIndex < 0 Or arrayidentordo Is Nothing Then Exit Sub
        If Combodateordo.SelectedIndex > UBound(arrayidentordo) Then Exit Sub
        oldordonnance.Clear()
        AjouterOrdonnanceStockee(arrayidentordo(Combodateordo.SelectedIndex), oldordonnance, False)
    End Sub

    ''' <summary>Shows all the prescriptions of the patient, the latest first.</summary>
    Private Sub loadallordo()
        oldordonnance.Clear()
        If arrayidentordo Is Nothing Then Exit Sub
        For i As Integer = 0 To UBound(arrayidentordo)
            AjouterOrdonnanceStockee(arrayidentordo(i), oldordonnance, True)
        Next
    End Sub

    ''' <summary>
    ''' Fills OrdonnanceEnCours with the lines of the structured prescription: duration in days
    ''' and renewals of each drug, which the e-prescription checks.
    ''' </summary>
    Private Sub ChargerOrdonnanceEnCours()
        Dim n As Integer = 0
        Dim lignes = S_General.OrdoStruct_Renamed.Lignes
        OrdonnanceEnCours.Medicament = New T_MedicamentOrdonnance() {}
        If lignes Is Nothing Then Exit Sub
        For i As Integer = 1 To UBound(lignes)
            If Not lignes(i).Supprime And Trim(lignes(i).Libelle) <> "" Then
                ReDim Preserve OrdonnanceEnCours.Medicament(n)
                OrdonnanceEnCours.Medicament(n) = New T_MedicamentOrdonnance()
                OrdonnanceEnCours.Medicament(n).Libelle = lignes(i).Libelle
                OrdonnanceEnCours.Medicament(n).Posologie.DureeEnJours = T_OrdonnanceEnCours.DureeEnJours(lignes(i).duree, lignes(i).Duree_En)
                OrdonnanceEnCours.Medicament(n).Posologie.NbRenouvellement = CInt(Val(lignes(i).NbRenouv))
                n += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves the prescription written in ordonnance (and ordo2, its second part) as a new row of
    ''' the table ordonnance, then the structured prescription linked to it. Returns True when
    ''' nothing was saved.
    ''' </summary>
    Private Function enregistrerOrdonnance(ByVal AvecMessage As Boolean) As Boolean
        Dim rs As DAO.Recordset
        Dim newId As Integer = 1
        If Trim(ordonnance.Text) = "" And Trim(ordo2.Text) = "" Then Return True
        If AvecMessage Then
            If MsgBox("Enregistrer l'ordonnance ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Return True
        End If
        rs = mydb.OpenRecordset("select * from ordonnance order by identordonnance", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If Not rs.EOF Then
            rs.MoveLast()
            newId = CInt(Val(fonctionsCommunes.zerosinull(rs.Fields("identordonnance")))) + 1
        End If
        rs.AddNew()
        rs.Fields("identordonnance").Value = newId
        rs.Fields("identifiant").Value = Val(identgene)
        rs.Fields("Date").Value = Text1.Value
        rs.Fields("consultant").Value = varconsultant
        rs.Fields("Texte").Value = ordonnance.Text
        rs.Fields("Rtf").Value = ordonnance.Rtf
        If Trim(ordo2.Text) <> "" Then
            rs.Fields("texte2").Value = ordo2.Text
            rs.Fields("rtf2").Value = ordo2.Rtf
        End If
        rs.Fields("Datemaj").Value = Now
        ' An ePrescription keeps its number, by which the ePrescription search finds the prescription again.
        If g_Eordonnance Then rs.Fields("identepresc").Value = Teleservices.ePrescription.identifiantUniqueEPrescription
        rs.Update()
        rs.Close()
        OrdonnanceEnCours.NumOrdo = newId
        g_ident_ordo = CStr(newId)
        ' The structured prescription is tied to the simple one by idordosimple.
        If Os.Visible Then
            S_General.OrdoStruct_Renamed.IdOrdoSimple = newId
            Os.EnregistrerOrdonnance()
        End If
        comboordoprecedente()
        ' Saved: nothing left to save (closing, printing) until the prescription changes again.
        BTenregistrer.Enabled = False
        Me.Tag = "0"
        Return False
    End Function

    ''' <summary>
    ''' Prints the prescription: to the printer chosen, or, when g_PDFprint is set (Bt_PDF), to a
    ''' file chosen by the user.
    ''' </summary>
    Private Sub imprimer_ordo()
        ' The structured prescription is copied into the text first, as the window's closing does before saving.
        If Os.Visible Then RecupererOrdostruct()
        ChargerOrdonnanceEnCours()
        ' An ePrescription carries the number the service gave it, as the prescriptions' links read it.
        Dim numero As String = Teleservices.ePrescription.identifiantUniqueEPrescription
        If g_Eordonnance AndAlso numero <> "" AndAlso Not ordonnance.Text.Contains(numero) Then ordonnance.AppendText(vbCrLf & "<Numéro Eprescription:" & numero & ">")
        If g_PDFprint Then
            Dim dlg As New SaveFileDialog()
            dlg.Filter = "Document RTF (*.rtf)|*.rtf|Texte (*.txt)|*.txt"
            dlg.FileName = "ordonnance_" & Format(Text1.Value, "yyyyMMdd") & ".rtf"
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            If LCase(System.IO.Path.GetExtension(dlg.FileName)) = ".txt" Then
                System.IO.File.WriteAllText(dlg.FileName, TexteAImprimer())
            Else
                System.IO.File.WriteAllText(dlg.FileName, numerotationRTF(ordonnance, "", True))
            End If
            Exit Sub
        End If
        Dim lignes() As String = Split(TexteAImprimer(), vbLf)
        Dim n As Integer = 0
        Dim doc As New System.Drawing.Printing.PrintDocument()
        AddHandler doc.PrintPage, Sub(s As Object, ev As System.Drawing.Printing.PrintPageEventArgs)
                                      Dim y As Single = ev.MarginBounds.Top
                                      Dim f As System.Drawing.Font = ordonnance.Font
                                      While n <= UBound(lignes) And y < ev.MarginBounds.Bottom
                                          ev.Graphics.DrawString(Replace(lignes(n), vbCr, ""), f, System.Drawing.Brushes.Black, ev.MarginBounds.Left, y)
                                          y += f.GetHeight(ev.Graphics)
                                          n += 1
                                      End While
                                      ev.HasMorePages = n <= UBound(lignes)
                                  End Sub
        Dim pd As New PrintDialog()
        pd.Document = doc
        If pd.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Without a printer (none installed, or none chosen) the print stops with a message.
        Try
            doc.Print()
        Catch ex As System.Drawing.Printing.InvalidPrinterException
            MsgBox("Impression impossible : " & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>The text printed: date, then the two parts of the prescription, their drugs numbered.</summary>
    Private Function TexteAImprimer() As String
        Dim t As String = "Le " & Format(Text1.Value, "dd/MM/yyyy") & vbCrLf & vbCrLf & numerotation_(ordonnance.Text)
        If Trim(ordo2.Text) <> "" Then t &= vbCrLf & vbCrLf & numerotation_(ordo2.Text)
        If lf_Duplicata Then t = "DUPLICATA" & vbCrLf & vbCrLf & t
        Return t
    End Function

    Private Sub BTenregistrer_Click(sender As Object, e As EventArgs) Handles BTenregistrer.Click
        ' The structured prescription is copied into the text first, as printing and the window's closing do.
        If Os.Visible Then RecupererOrdostruct()
        If Not enregistrerOrdonnance(False) Then MsgBox("L'ordonnance est enregistrée.", MsgBoxStyle.Information, Me.Text)
    End Sub

    Private Sub BTimprimer_Click(sender As Object, e As EventArgs) Handles BTimprimer.Click, Btdirectprint.Click
        imprimer_ordo()
        ' A prescription already saved (nothing changed since) is not saved a second time.
        If BTenregistrer.Enabled Then enregistrerOrdonnance(vmsgsave)
    End Sub

    Private Sub BTfermer_Click(sender As Object, e As EventArgs) Handles BTfermer.Click
        Me.Close()
    End Sub

End Class

''' <summary>The prescription being printed: its number, type and drugs (durations and renewals).</summary>
Public Class T_OrdonnanceEnCours
    Public NumOrdo As Integer
    Public TypeOrdo As String = ""
    Public Medicament() As T_MedicamentOrdonnance = New T_MedicamentOrdonnance() {}

    Public ReadOnly Property NbMedicament As Integer
        Get
            Return Medicament.Length
        End Get
    End Property

    ''' <summary>A duration in days from its number and unit (N, H, J, S, M, A).</summary>
    Public Shared Function DureeEnJours(ByVal duree As Short, ByVal unite As String) As Double
        Select Case UCase(unite)
            Case "N" : Return duree / 1440.0
            Case "H" : Return duree / 24.0
            Case "J" : Return duree
            Case "S" : Return duree * 7
            Case "M" : Return duree * 30
            Case "A" : Return duree * 365
        End Select
        Return 0
    End Function
End Class

Public Class T_MedicamentOrdonnance
    Public Libelle As String = ""
    Public Posologie As New T_PosologieOrdonnance
End Class

Public Class T_PosologieOrdonnance
    Public DureeEnJours As Double
    Public NbRenouvellement As Integer
End Class
