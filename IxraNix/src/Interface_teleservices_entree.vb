Option Strict Off
Option Explicit On

Imports DAO

''' <summary>
''' What the program gives the teleservices library (handed to
''' interface_entree_TLSI.initialiser_librairie at start): its messages, its log, its databases,
''' the current patient and practitioner and the practitioners of the practice, and its closing.
''' </summary>
Public Class Interface_teleservices_entree
    Implements Teleservices.Teleservices_interface

    ''' <summary>
    ''' Maps the library's error kinds to a message box icon: errors and failed calls show Critical,
    ''' warnings Exclamation, anything else Information; an empty title becomes "IxraNix".
    ''' </summary>
    Public Function afficherPopUp(ByVal message As String, ByVal type As PopupErreurType, ByVal titre As String) As MsgBoxResult Implements Teleservices_interface.afficherPopUp
        Dim style As MsgBoxStyle
        Select Case type
            Case PopupErreurType.Erreur, PopupErreurType.PopupErreur, PopupErreurType.toutes_erreurs, PopupErreurType.AppelImpossible
                style = MsgBoxStyle.Critical
            Case PopupErreurType.Avertissement
                style = MsgBoxStyle.Exclamation
            Case PopupErreurType.NonBlocant
                ' A message that must not stop the work goes to the status bar and the log.
                ajouteLogApplication(titre & " : " & message)
                If MDIForm1.Statusbar1.Visible Then MDIForm1.ToolStripStatusLabel3.Text = message
                Return MsgBoxResult.Ok
            Case Else
                style = MsgBoxStyle.Information
        End Select
        Return MsgBox(message, style + MsgBoxStyle.OkOnly, If(titre = "", "IxraNix", titre))
    End Function

    Public Sub ajouteLogApplication(ByVal message As String) Implements Teleservices_interface.ajouteLogApplication
        Divers.Log(message)
    End Sub

    ''' <summary>The base of the billing (the accounting base, [path] mdbc).</summary>
    Public Function getSesam32() As Database Implements Teleservices_interface.getSesam32
        Return mydbc
    End Function

    Public Function getRecordsetPatientCourant() As Recordset Implements Teleservices_interface.getRecordsetPatientCourant
        ' Val turns an empty or non-numeric identgene into 0, so with no current patient the
        ' result is Nothing and not an empty recordset.
        If Val(identgene) <= 0 Then Return Nothing
        Return mydb.OpenRecordset("select * from patient where identifiant = " & Val(identgene), RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
    End Function

    Public Function getIdentifiantPatientCourant() As String Implements Teleservices_interface.getIdentifiantPatientCourant
        Return Trim(identgene)
    End Function

    Public Function getInfosPatientCourant() As structures_publiques_cartevitale.donnpatass Implements Teleservices_interface.getInfosPatientCourant
        Return getInfosPatientBaseIdent(CInt(Val(identgene)))
    End Function

    Public Function getInfosPatientBaseIdent(ByVal idPatient As Integer) As structures_publiques_cartevitale.donnpatass Implements Teleservices_interface.getInfosPatientBaseIdent
        ' Returns Nothing for an id of 0 or below and also when no patient row has that id.
        If idPatient <= 0 Then Return Nothing
        Dim rs As Recordset = mydb.OpenRecordset("select * from patient where identifiant = " & idPatient, RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Dim infos As structures_publiques_cartevitale.donnpatass = Nothing
        If Not rs.EOF Then infos = infosPatient(rs)
        rs.Close()
        Return infos
    End Function

    ''' <summary>The patient with this social security number and birth date (the rank is not kept in the file).</summary>
    Public Function getInfosPatientBaseSelection(ByVal nir As String, ByVal dateNaissance As String, ByVal rang As String) As structures_publiques_cartevitale.donnpatass Implements Teleservices_interface.getInfosPatientBaseSelection
        ' Doubling the quotes keeps a quote inside the number from ending the Access string
        ' literal.
        Dim sql As String = "select * from patient where secu = """ & Replace(Trim(nir), """", """""") & """"
        Dim rs As Recordset = mydb.OpenRecordset(sql, RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Dim infos As structures_publiques_cartevitale.donnpatass = Nothing
        Do While Not rs.EOF
            ' An empty birth date accepts the first row with that number; otherwise both dates
            ' must parse and be equal, and rows whose date cannot be read are skipped.
            If dateNaissance = "" OrElse (IsDate(dateNaissance) AndAlso IsDate(fonctionsCommunes.videsinull(rs.Fields("dnaiss"))) AndAlso CDate(dateNaissance) = CDate(fonctionsCommunes.videsinull(rs.Fields("dnaiss")))) Then
                infos = infosPatient(rs)
                Exit Do
            End If
            rs.MoveNext()
        Loop
        rs.Close()
        Return infos
    End Function

    Private Function infosPatient(ByVal rs As Recordset) As structures_publiques_cartevitale.donnpatass
        Dim infos As New structures_publiques_cartevitale.donnpatass
        infos.identPatient = CInt(rs.Fields("identifiant").Value)
        infos.nomNaissance = Trim(fonctionsCommunes.videsinull(rs.Fields("nom")))
        infos.nomUtilise = Trim(champ(rs, "nomUtilise"))
        If infos.nomUtilise = "" Then infos.nomUtilise = infos.nomNaissance
        infos.prenomUtilise = Trim(champ(rs, "prenomUtilise"))
        If infos.prenomUtilise = "" Then infos.prenomUtilise = Trim(fonctionsCommunes.videsinull(rs.Fields("prenom")))
        ' nom, prenom and datenais are assigned again a few lines down, so their final values come
        ' from those later lines; datenais then keeps the raw dnaiss text rather than the
        ' dd/MM/yyyy form.
        infos.nom = infos.nomUtilise
        infos.prenom = infos.prenomUtilise
        If IsDate(champ(rs, "dnaiss")) Then infos.datenais = Format(CDate(champ(rs, "dnaiss")), "dd/MM/yyyy")
        infos.sexe = Trim(champ(rs, "sexe"))
        infos.cp = Trim(champ(rs, "cp"))
        infos.ville = Trim(champ(rs, "ville"))
        ' The fields the card's structure names them by, which the message list reads.
        infos.nom = infos.nomNaissance
        infos.prenom = Trim(fonctionsCommunes.videsinull(rs.Fields("prenom")))
        infos.datenais = fonctionsCommunes.videsinull(rs.Fields("dnaiss"))
        infos.numeroimm = Trim(champ(rs, "numsecu"))
        Return infos
    End Function

    ' A column of the patient that older bases may lack.
    Private Function champ(ByVal rs As Recordset, ByVal nom As String) As String
        ' Looks the column up by name, ignoring case, so a column an older base lacks gives ""
        ' rather than an error.
        For Each f As Field In rs.Fields
            If String.Equals(f.Name, nom, StringComparison.OrdinalIgnoreCase) Then Return fonctionsCommunes.videsinull(f)
        Next
        Return ""
    End Function

    Public Function getInfosPraticienCourant() As infosPraticien Implements Teleservices_interface.getInfosPraticienCourant
        ' The current practitioner is the row of utilisateurs whose id equals Val(G_IdentUser);
        ' when none matches, one is built from that id and varnomdoc and varprenomdoc, with no
        ' RPPS.
        For Each p In getListePraticiens()
            If p.identifiant = Val(G_IdentUser) Then Return p
        Next
        Dim courant As New infosPraticien
        courant.identifiant = CInt(Val(G_IdentUser))
        courant.nomPs = varnomdoc
        courant.prenomPs = varprenomdoc
        Return courant
    End Function

    Public Function getListePraticiens() As List(Of infosPraticien) Implements Teleservices_interface.getListePraticiens
        Dim liste As New List(Of infosPraticien)
        Try
            Dim rs As Recordset = mydb.OpenRecordset("select * from utilisateurs  order by Identifiant ", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            Do While Not rs.EOF
                Dim p As New infosPraticien
                p.identifiant = CInt(rs.Fields("Identifiant").Value)
                p.nomPs = Trim(champ(rs, "nom"))
                p.prenomPs = Trim(champ(rs, "prenom"))
                p.rppsPs = Trim(champ(rs, "rpps"))
                ' An empty rpps falls back to the noidentnat column.
                If p.rppsPs = "" Then p.rppsPs = Trim(champ(rs, "noidentnat"))
                liste.Add(p)
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            ' On an error the rows read so far stay in the list, which is returned as it is.
            Divers.Log("getListePraticiens : " & ex.Message)
        End Try
        Return liste
    End Function

    Public Sub fermerApplication() Implements Teleservices_interface.fermerApplication
        MDIForm1.Close()
    End Sub

End Class
