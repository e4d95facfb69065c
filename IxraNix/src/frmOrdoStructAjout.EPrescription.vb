' Runs the electronic prescription search, list, QR reading and reopening part of the prescription
' form. The search button copies the current patient's insurance numbers from the local patient
' table into shared ServiceCommon fields. It then queries the service for one prescription type,
' or for seven in turn, and passes each result array to ajouterEPrescriptionList. That method
' matches each prescription to a local ordonnance or patient and adds a row only when the birth
' date matches tb_dnaiss. Selecting a row fills tbEpresc, lblDate and their Tags, which the
' consult and reopen buttons then use, and the two date pickers keep the search span within a
' configured maximum.
Imports ADODB
Imports System.Math
Imports System.Data.OleDb
Imports System
Imports VB = Microsoft.VisualBasic
Imports TLSi_AssertionLibrary
Imports System.ServiceModel
Imports structures_publiques_generales
Imports structures_publiques_services
Imports Structures_Publiques_VB_NET
Imports structures_publiques_cartevitale
Imports Structures_Publiques_InfosTables
Imports ServiceCommon
Imports DAO
Imports Teleservices
Imports TLSi_AssertionLibrary2

Partial Class frmOrdoStructAjout
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Reader form, created anew on each QR click and hidden again by retour_IdPresc.
  ''' </summary>
  Public frmQrCode As frmLectQrCode
  ''' <summary>
  ''' Indexed by the selected row position in ListePrescriptions_SelectedIndexChanged, so its order
  ''' must follow the list rows.
  ''' </summary>
  Public listeEPrescriptionId As List(Of String)
  Private dd As String

  ''' <summary>
  ''' Resolves date, names, birth date and local patient id for each service result. It adds a row
  ''' of date, nom, prenom, dn, prescription number and identPatient, in that column order, which
  ''' later handlers read by index. A Nothing array adds nothing.
  ''' </summary>
  Public Sub ajouterEPrescriptionList(ByRef res() As ePrescriptionService.ARRECHEPRESCR)
    Dim j As Integer
    Dim listePresc As String = ""
    Dim datePresc As String = ""
    Dim nom As String = ""
    Dim prenom As String = ""
    Dim dn As String = ""
    Dim identPresc As String = ""
    Dim identPatient As String = ""
    Dim motif As String = ""
    If res IsNot Nothing Then
      For j = 0 To res.Length - 1
        ' Reset on each pass so values found for one prescription never carry over to the next.
        nom = ""
        prenom = ""
        dn = ""
        identPresc = ""
        identPatient = ""
        motif = ""
        datePresc = ""
        Dim nirP As String
        listePresc = listePresc & res(j).PRESCRIPTION.Numero & vbCrLf

        ' NumNIROD is used when NumNIR is Nothing, and the key from getCleNir is appended for the
        ' patient base lookup.
        If res(j).PATIENT.NumNIR IsNot Nothing Then
          nirP = res(j).PATIENT.NumNIR
        Else
          nirP = res(j).PATIENT.NumNIROD
        End If
        nirP = nirP & fonctionsCommunes.getCleNir(nirP)
        ' The dashes are removed from the service birth date, so "1980-05-12" becomes "19800512"
        ' before it is passed with the NIR and rank.
        Dim dnaiss As String = res(j).PATIENT.DateNai.Replace("-", "")

        motif = res(j).PRESCRIPTION.Numero
        ' Double quotes in the number are doubled so it stays inside the quoted literal; with no
        ' wildcard, LIKE matches the whole number.
        Dim requete As String = "SELECT  DISTINCTROW * from ordonnance where identepresc like """ & Replace(Trim(res(j).PRESCRIPTION.Numero), """", """""") & """"
        Dim rs As DAO.Recordset = mydb.OpenRecordset(requete, RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        ' A local ordonnance gives the prescription date and the patient id; without one, the
        ' patient is searched by insurance number and datePresc stays empty.
        If Not rs.EOF Then
          datePresc = rs.Fields("date").Value
          Dim identOrdoPatient As Object = rs.Fields("identifiant").Value
          rs.Close()
          rs = mydb.OpenRecordset("select * from patient where identifiant = " & identOrdoPatient, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
          If Not rs.EOF Then
            identPatient = rs.Fields("identifiant").Value
            nom = rs.Fields("nom").Value
            prenom = rs.Fields("prenom").Value
            ' datelunaire is preferred only when it holds a valid date; otherwise dnaiss is used.
            If rs.Fields("datelunaire").Value Is Nothing Then
              dn = rs.Fields("dnaiss").Value
            Else
              If IsDate(rs.Fields("datelunaire").Value) Then
                dn = rs.Fields("datelunaire").Value
              Else
                dn = rs.Fields("dnaiss").Value
              End If
            End If
          End If
        Else
          rs.Close()
          ' Only the first 15 characters of NumNIR, without the appended key, are compared with
          ' secuassu, and single quotes are doubled for the SQL literal.
          rs = mydb.OpenRecordset("select * from patient  where secuassu like '" & Replace(VB.Left(res(j).PATIENT.NumNIR, 15), "'", "''") & "'", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
          If Not rs.EOF Then
            identPatient = rs.Fields("identifiant").Value
            nom = rs.Fields("nom").Value
            prenom = rs.Fields("prenom").Value
            If rs.Fields("datelunaire").Value Is Nothing Then
              dn = rs.Fields("dnaiss").Value
            Else
              If IsDate(rs.Fields("datelunaire").Value) Then
                dn = rs.Fields("datelunaire").Value
              Else
                dn = rs.Fields("dnaiss").Value
              End If

            End If
          End If
        End If
        ' Closes whichever recordset was opened last on either branch.
        rs.Close()
        ' An empty date means no local ordonnance was found. The date is then derived from the
        ' prescription number, and patient base data, when found, replaces the names and birth
        ' date.
        If datePresc = "" Then
          Dim patreg As structures_publiques_cartevitale.donnpatass = Teleservices.structures_publiques_generalesVB.teleservices_librairie.getInfosPatientBaseSelection(nirP, dnaiss, res(j).PATIENT.Rang)
          If patreg Is Nothing Then
            datePresc = ePrescription.getDateDeIdentifiantEPrescription(res(j).PRESCRIPTION.Numero)
          Else
            datePresc = ePrescription.getDateDeIdentifiantEPrescription(res(j).PRESCRIPTION.Numero)
            nom = patreg.nom.ToUpper
            prenom = patreg.prenom
            dn = patreg.datenais
          End If
        End If
        Dim item As Object
        Dim couleurPresc As Color
        ' Colour and the RetourEpresc name fallback apply only while the list holds fewer than 20
        ' rows. Later rows keep the default colour and may show empty names.
        If Me.ListePrescriptions.Items.Count < 20 Then
          couleurPresc = Teleservices.ePrescription.color_motif(motif)
          If nom = "" Then
            nom = ePrescription.RetourEpresc.nom
            prenom = ePrescription.RetourEpresc.prenom
            dn = ePrescription.RetourEpresc.dnaiss
          End If

        End If
        ' Plain string comparison, so dn must be in exactly the same text format as tb_dnaiss to
        ' be listed.
        If dn = Me.tb_dnaiss.Text Then
          item = ListePrescriptions.Items.Add(datePresc)
          item.SubItems.Add(nom)
          item.SubItems.Add(prenom)
          item.SubItems.Add(dn)
          item.SubItems.Add(motif)
          item.SubItems.Add(identPatient)
          If Me.ListePrescriptions.Items.Count < 20 Then
            ' The row just added is last, so Count - 1 addresses it.
            ListePrescriptions.Items.Item(Me.ListePrescriptions.Items.Count - 1).ForeColor = couleurPresc
          End If
        End If
      Next j
    End If
  End Sub

  ''' <summary>
  ''' Loads the current patient's numbers, checks the type, clears the list and fills it from one or
  ''' several service searches. Failures are logged and shown instead of propagating.
  ''' </summary>
  Private Sub btRechercherPrescription_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btRechercherPrescription.Click
    Try
      Dim res() As ePrescriptionService.ARRECHEPRESCR
      Dim choixIsNir As Boolean = True
      Dim rs As DAO.Recordset
      ' Looks up the patient whose identifiant equals the global identgene.
      Dim requeteString As String = "SELECT  DISTINCTROW * from patient where identifiant  like """ + identgene + """"
      rs = mydb.OpenRecordset(requeteString, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
      If Not rs.EOF Then
        ' Null or DBNull fields give an empty number. choixIsNir becomes False once either
        ' secuassu or secu holds a value.
        If rs.Fields("secuassu").Value IsNot Nothing AndAlso Not IsDBNull(rs.Fields("secuassu").Value) Then
          ServiceCommon.NIR_Assure = rs.Fields("secuassu").Value
          choixIsNir = False
        Else
          ServiceCommon.NIR_Assure = ""
        End If
        ' A longer number keeps only its first 13 characters, so a 15-character value loses its
        ' last two.
        If Len(ServiceCommon.NIR_Assure) > 13 Then
          ServiceCommon.NIR_Assure = VB.Left(ServiceCommon.NIR_Assure, 13)

        End If
        If rs.Fields("secu").Value IsNot Nothing AndAlso Not IsDBNull(rs.Fields("secu").Value) Then
          ServiceCommon.NIR_Beneficiaire = rs.Fields("secu").Value
          choixIsNir = False
        Else
          ServiceCommon.NIR_Beneficiaire = ""
        End If

        If Len(ServiceCommon.NIR_Beneficiaire) > 13 Then
          ServiceCommon.NIR_Beneficiaire = VB.Left(ServiceCommon.NIR_Beneficiaire, 13)
        End If
      Else
        ServiceCommon.NIR_Assure = ""
        ServiceCommon.NIR_Beneficiaire = ""
      End If
      rs.Close()

      ServiceCommon.Date_Naissance = ""
      ' Rank from tbRang when numeric, else 1.
      If IsNumeric(tbRang.Text) = True Then
        ServiceCommon.rang = tbRang.Text
      Else
        ServiceCommon.rang = 1
      End If
      ' Checked before the list is cleared, so earlier results remain when no type is chosen.
      If Me.cbTypePresc.Text.Length = 0 Then
        MsgBox("Veuillez Rentrer un Type de Prescription")
        Exit Sub
      End If
      Me.ListePrescriptions.Items.Clear()

      ' The all-types choice runs seven searches, each appending to the same list. Every search
      ' receives the day after DateFin as its upper bound.
      If cbTypePresc.Text = "TOUTES PRESCRIPTIONS" Then
        res = ePrescription.rechercherEprescription("PRODUITS_SANTE", cbTypeDate.Text, DatedeDebut.Value, DateFin.Value.AddDays(1), False, choixIsNir, cbSousTypePrescription.Text)
        ajouterEPrescriptionList(res)
        res = ePrescription.rechercherEprescription("BIO", cbTypeDate.Text, DatedeDebut.Value, DateFin.Value.AddDays(1), False, choixIsNir, cbSousTypePrescription.Text)
        ajouterEPrescriptionList(res)
        res = ePrescription.rechercherEprescription("KINE", cbTypeDate.Text, DatedeDebut.Value, DateFin.Value.AddDays(1), False, choixIsNir, cbSousTypePrescription.Text)
        ajouterEPrescriptionList(res)
        res = ePrescription.rechercherEprescription("INFIRMIER", cbTypeDate.Text, DatedeDebut.Value, DateFin.Value.AddDays(1), False, choixIsNir, cbSousTypePrescription.Text)
        ajouterEPrescriptionList(res)
        res = ePrescription.rechercherEprescription("PEDICURE", cbTypeDate.Text, DatedeDebut.Value, DateFin.Value.AddDays(1), False, choixIsNir, cbSousTypePrescription.Text)
        ajouterEPrescriptionList(res)
        res = ePrescription.rechercherEprescription("ORTHOPHONISTE", cbTypeDate.Text, DatedeDebut.Value, DateFin.Value.AddDays(1), False, choixIsNir, cbSousTypePrescription.Text)
        ajouterEPrescriptionList(res)
        res = ePrescription.rechercherEprescription("ORTHOPTISTE", cbTypeDate.Text, DatedeDebut.Value, DateFin.Value.AddDays(1), False, choixIsNir, cbSousTypePrescription.Text)
        ajouterEPrescriptionList(res)
      Else
        res = ePrescription.rechercherEprescription(cbTypePresc.Text, cbTypeDate.Text, DatedeDebut.Value, DateFin.Value.AddDays(1), False, choixIsNir, cbSousTypePrescription.Text)
        ajouterEPrescriptionList(res)
      End If

    Catch ex As TLSi_AssertionLibrary.AssertionException
      ' Semicolon-separated line with date, time to hundredths, message and full details, appended
      ' to FisiADR.log under the startup folder.
      Dim strErreur As String = VB.Format(VB.Now, "dd/MM/yyyy;HH:mm:ss:ff") + ";REQUETE;ERR;" + ex.Message + " details : " + ex.ToString() + ControlChars.CrLf
      My.Computer.FileSystem.WriteAllText(Application.StartupPath & "/TLSI/FisiADR.log", strErreur, True)
      If ex.ToString() = "Slot CPS invalide" Then
        MessageBox.Show("Erreur de lecture de la carte CPS" + ControlChars.CrLf + ControlChars.CrLf + _
        "Veuillez enlevez et remettre la carte CPS du lecteur" + ControlChars.CrLf + ControlChars.CrLf + _
        "Puis appuyez sur ""OK""")
      End If
      Teleservices.ePrescription.logEPrescription(strErreur, "PRODUITS_SANTE", "lire", "PR_AUT")
    Catch ex2 As FaultException
      Dim message As String
      ' Fault and general errors release the TLSI mutex, then log the message and show it.
      release_tlsi_mutex()
      Dim strErreur As String = ""
      message = GetMessageFault(ex2, strErreur)
      Teleservices.ePrescription.logEPrescription(strErreur, "PRODUITS_SANTE", "lire", "PR_WS_R_SOAP")
      message = "exception dans appeler ePrescription : " & message
      Log(message)
      MsgBox(message)
    Catch ex3 As Exception
      Dim message As String
      release_tlsi_mutex()
      ' The inner exception message is included only when one exists.
      If ex3.InnerException Is Nothing Then
        message = "exception dans appeler ePrescription : " & ex3.Message & " " & ex3.StackTrace

      Else
        message = "exception dans appeler ePrescription  : " & ex3.Message & " " &
                   ex3.InnerException.Message & " " & ex3.StackTrace

      End If
      Teleservices.ePrescription.logEPrescription(message, "PRODUITS_SANTE", "lire", "PR_AUT")
      Log(message)
      MsgBox(message)
    End Try
  End Sub

  ''' <summary>
  ''' Callback registered by btQrCode_Click. It hides the reader, then shows the reader's error or
  ''' copies the read id and the date derived from it.
  ''' </summary>
  Public Sub retour_IdPresc()
    frmQrCode.Visible = False

    If TLSi_AssertionLibrary2.LectQrCode.lectQrCode_Instance.messageErreur.Length > 0 Then
      MsgBox(TLSi_AssertionLibrary2.LectQrCode.lectQrCode_Instance.messageErreur)
    Else
      tbEpresc.Text = TLSi_AssertionLibrary2.LectQrCode.lectQrCode_Instance.idPresc
      ' An empty id leaves lblDate unchanged.
      If TLSi_AssertionLibrary2.LectQrCode.lectQrCode_Instance.idPresc.Length > 0 Then
        lblDate.Text = Teleservices.ePrescription.getDateDeIdentifiantEPrescription(tbEpresc.Text).ToShortDateString()
      End If


    End If
  End Sub

  ''' <summary>
  ''' Each click builds a new reader set to read a prescription id. The callback and the
  ''' synchronisation form are set through frmLectQrCode.frmQrCode before the reader is shown.
  ''' </summary>
  Private Sub btQrCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btQrCode.Click
    frmQrCode = New frmLectQrCode
    TLSi_AssertionLibrary2.LectQrCode.lectQrCode_Instance.type = TLSi_AssertionLibrary2.LectQrCode.typeLecture.ID_PRESC
    frmLectQrCode.frmQrCode.majIdPresc = AddressOf Me.retour_IdPresc
    frmLectQrCode.frmQrCode.locSync = Me
    frmQrCode.BringToFront()
    frmQrCode.Show()

  End Sub

  Private Sub btConsulterPrescription_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btConsulterPrescription.Click
    ' Passes the id with the nom and prenom kept in the Tags by
    ' ListePrescriptions_ItemSelectionChanged.
    visu_Epresc(tbEpresc.Text, tbEpresc.Tag, lblDate.Tag)
  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' Reopens the local ordonnance linked to the id in tbEpresc. It closes this form when the
  ''' patient is found and shows it again modally otherwise when it is hidden. An empty id does nothing.
  ''' </summary>
  Public Sub rechargerEPrescription()
    If tbEpresc.Text = "" Then
      Exit Sub
    End If
    Dim trouve As Boolean = False
    Dim requete As String = "SELECT  DISTINCTROW * from ordonnance where identepresc like """ & Replace(Trim(tbEpresc.Text), """", """""") & """"
    Dim rs As DAO.Recordset = mydb.OpenRecordset(requete, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
    Dim rspat As DAO.Recordset
    If Not rs.EOF Then
      ' The ordonnance id is stored in g_ident_ordo before Form4ord.load_function_patient runs.
      g_ident_ordo = rs.Fields("identordonnance").Value
      rspat = mydb.OpenRecordset("select * from patient where identifiant = " & rs.Fields("identifiant").Value, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
      If Not rspat.EOF Then
        Form4ord.load_function_patient()
        Me.Hide()
        trouve = True
      Else
        MsgBox("Prescription non trouvée !")
      End If
      rspat.Close()
    Else
      MsgBox("Prescription non trouvée !")
      rs.Close()
      Exit Sub
    End If
    rs.Close()
    ' Closes this form when the patient was found. Otherwise it shows it modally only if it is
    ' hidden, and a visible form stays as it is.
    If trouve = True Then
      Me.Close()
    ElseIf Not Me.Visible Then
      Me.ShowDialog()
    End If
  End Sub
  Private Sub ComboType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboType.TextChanged

    ' Reloads the manual template list on every text change, including each typed character.
    load_liste_ordotype_manuelle()


  End Sub

  Private Sub Comboordonnance_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comboordonnance.SelectedIndexChanged

    ' vdowncombo is reset only when the bitwise And of both flags is nonzero, and vkeycombo is set
    ' to -1 after every selection change.
    If vdowncombo And vkeycombo Then
      vdowncombo = 0
    End If
    vkeycombo = -1
  End Sub

  Private Sub tbFois_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbFois.TextChanged

    ' The duration fields are checked first, then recomputed from the new count.
    PM_ControlerChampsDuree()
    PM_CalculerChampsDuree(False)

  End Sub

  Private Sub cbLocation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLocation.CheckedChanged
    ' Durations are recomputed only when a label is entered, and the duration unit index is raised
    ' to at least 2.
    If tbLibelle.Text <> "" Then
      PM_ControlerChampsDuree()
      PM_CalculerChampsDuree(False)
    End If
    If cbDuree_En.SelectedIndex < 2 Then
      cbDuree_En.SelectedIndex = 2

    End If
  End Sub

  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    Me.Close()
  End Sub

  Private Sub ListePrescriptions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    If Me.ListePrescriptions.SelectedItems.Count > 0 Then
      ' Maps the first selected row position to an id kept in listeEPrescriptionId.
      Me.tbEpresc.Text = listeEPrescriptionId.Item(Me.ListePrescriptions.SelectedIndices.Item(0))
      Me.lblDate.Text = Teleservices.ePrescription.getDateDeIdentifiantEPrescription(tbEpresc.Text).ToShortDateString()
    End If
  End Sub

  Private Sub btReprendrePrescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReprendrePrescription.Click
    rechargerEPrescription()
  End Sub

  Private Sub Comboexamen_DragLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comboexamen.DragLeave

  End Sub

  Private Sub ListePrescriptions_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListePrescriptions.ItemSelectionChanged
    If ListePrescriptions.SelectedItems.Count > 0 Then
      ' Subitem 4 holds the prescription number, while subitems 1 and 2 hold nom and prenom, kept
      ' in the Tags for the consult button.
      Me.tbEpresc.Text = e.Item.SubItems(4).Text ' identifiant presc
      Me.lblDate.Text = Teleservices.ePrescription.getDateDeIdentifiantEPrescription(tbEpresc.Text).ToShortDateString()
      tbEpresc.Tag = e.Item.SubItems(1).Text
      lblDate.Tag = e.Item.SubItems(2).Text
      ' The id and date take the row colour, which is set only for the first 20 rows.
      tbEpresc.ForeColor = ListePrescriptions.Items(e.ItemIndex).ForeColor
      lblDate.ForeColor = ListePrescriptions.Items(e.ItemIndex).ForeColor
    End If
  End Sub
  Private Sub ListePrescriptions_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListePrescriptions.MouseDoubleClick
    ' A double-click runs the same path as the consult button.
    btConsulterPrescription.PerformClick()
  End Sub

  ''' <summary>
  ''' Hides column 5, the local patient id, and spreads the spare width evenly over the five visible
  ''' columns with a 2-pixel margin. For a width of 600 and columns totalling 498, diff is (600 -
  ''' 500) / 5 = 20 per column; the division rounds back to Int32.
  ''' </summary>
  Private Sub ListePrescriptions_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListePrescriptions.Resize
    Dim sum As Int32
    Dim diff As Int32
    Me.ListePrescriptions.Columns(5).Width = 0
    sum = Me.ListePrescriptions.Columns(0).Width + Me.ListePrescriptions.Columns(1).Width + Me.ListePrescriptions.Columns(2).Width + Me.ListePrescriptions.Columns(3).Width + Me.ListePrescriptions.Columns(4).Width
    If sum <> Me.ListePrescriptions.Width Then
      diff = Me.ListePrescriptions.Width - (sum + 2)
      diff /= 5
      Me.ListePrescriptions.Columns(0).Width = Me.ListePrescriptions.Columns(0).Width + diff
      Me.ListePrescriptions.Columns(1).Width = Me.ListePrescriptions.Columns(1).Width + diff
      Me.ListePrescriptions.Columns(2).Width = Me.ListePrescriptions.Columns(2).Width + diff
      Me.ListePrescriptions.Columns(3).Width = Me.ListePrescriptions.Columns(3).Width + diff
      Me.ListePrescriptions.Columns(4).Width = Me.ListePrescriptions.Columns(4).Width + diff

    End If

  End Sub

  ''' <summary>
  ''' One shared g_sort flag alternates the order on each click, so clicking another column also
  ''' flips the direction. The 1 to 2 step sorts descending and any other value sorts ascending.
  ''' </summary>
  Private Sub ListePrescriptions_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListePrescriptions.ColumnClick
    If g_col <> e.Column Then
      g_col = e.Column
    End If

    ' Determine whether the sort order needs to be reversed first.
    If g_sort = 1 Then
      g_sort = 2
      ' Perform the sort with these new sort options.
      Me.ListePrescriptions.ListViewItemSorter = New ListViewItemComparer(e.Column, SortOrder.Descending)
    Else
      g_sort = 1
      ' Perform the sort with these new sort options.
      Me.ListePrescriptions.ListViewItemSorter = New ListViewItemComparer(e.Column, SortOrder.Ascending)
    End If

  End Sub

  Private Sub DatedeDebut_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatedeDebut.ValueChanged
    If DateTime.Compare(DateTime.Now, DatedeDebut.Value) = 0 Then
      Exit Sub
    End If
    ' Clamps the end date against the start date using the span read from Epres_ampl_rech, which
    ' defaults to 60 days.
    Dim s1 As Date = DateValue(DateFin.Value)
    Dim s2 As Date = DateValue(DatedeDebut.Value)
    Dim dif As Long
    Dim maxDiff As Long
    maxDiff = DeclareCS32.GetPrivateProfileInt("OPTION", "Epres_ampl_rech", 60, structures_publiques_generales.Filenameini)
    dif = DateDiff(DateInterval.Day, CDate(s2.ToString("dd/MM/yyyy")), CDate(s1.ToString("dd/MM/yyyy")))
    ' With a maximum of 60 and a span of 70, the end moves by 60 - 2 - 70 = -12 days, leaving 58.
    ' Setting DateFin raises DateFin_ValueChanged, which applies its own checks.
    If dif > maxDiff Then
      s1 = s1.AddDays(maxDiff - 2 - dif)
      DateFin.Value = s1
    End If
    ' An end before the start is reset to now.
    If dif < 0 Then
      DateFin.Value = DateTime.Now
    End If
  End Sub
  Private Sub DateFin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateFin.ValueChanged
    ' s1 is captured before any clamp, so the span check below uses the end date as selected.
    Dim s1 As Date = DateValue(DateFin.Value)
    Dim s2 As Date = DateValue(DatedeDebut.Value)
    Dim diff As Long
    Dim dif As Long
    Dim maxDiff As Long
    ' A future end date is brought back to now.
    diff = DateDiff(DateInterval.Day, CDate(Now.ToString("dd/MM/yyyy")), CDate(s1.ToString("dd/MM/yyyy")))
    If diff > 0 Then
      DateFin.Value = DateTime.Now
    End If
    maxDiff = DeclareCS32.GetPrivateProfileInt("OPTION", "Epres_ampl_rech", 60, structures_publiques_generales.Filenameini)
    dif = DateDiff(DateInterval.Day, CDate(s2.ToString("dd/MM/yyyy")), CDate(s1.ToString("dd/MM/yyyy")))
    ' The span is compared in absolute value. When it is too wide, the start becomes end -
    ' (maxDiff - 2), so a maximum of 60 gives 58 days before the end.
    If Abs(dif) > maxDiff Then
      s2 = s1.AddDays(-0 - (maxDiff - 2))
      DatedeDebut.Value = s2
    End If
  End Sub
  ''' <summary>
  ''' Moves the caret to the end of each combo text, so none of their text stays selected.
  ''' </summary>
  Public Sub sans_selection_combo()
    cbTypeDate.SelectionStart = cbTypeDate.Text.Length
    cbTypePresc.SelectionStart = cbTypePresc.Text.Length
    cbSousTypePrescription.SelectionStart = cbSousTypePrescription.Text.Length
  End Sub
End Class
