Imports System.IO
Imports IxraNix

''' <summary>The shipped data, made into a run folder for each test, and a session opened on it as the
''' program's start opens it (login of the shipped user, then the bases).</summary>
Friend Module DonneesDeTest

    ' The shipped data folder, found upwards from the test's folder (or named by IXRANIX_DATA).
    Friend Function dossierData() As String
        Dim env As String = Environment.GetEnvironmentVariable("IXRANIX_DATA")
        If Not String.IsNullOrEmpty(env) Then Return env
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While d IsNot Nothing
            Dim p As String = Path.Combine(d.FullName, "IxraNix", "data")
            If Directory.Exists(p) Then Return p
            If d.Name = "IxraNix" AndAlso Directory.Exists(Path.Combine(d.FullName, "data")) Then Return Path.Combine(d.FullName, "data")
            d = d.Parent
        End While
        Throw New DirectoryNotFoundException("IxraNix/data")
    End Function

    ' A run folder made from the shipped data as start.sh makes it: the bases from the schema and data
    ' files, copies of the ini files.
    Friend Function dossierDeTravail() As String
        Dim data As String = dossierData()
        Dim run As String = Path.Combine(Path.GetTempPath(), "ixranix-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(run, "toolbar"))
        For Each f As String In {"ixranix.ini", "fisimuse.ini", "fhprim.ini", Path.Combine("toolbar", "toolbar.ini")}
            If File.Exists(Path.Combine(data, f)) Then File.Copy(Path.Combine(data, f), Path.Combine(run, f))
        Next
        creerBase(Path.Combine(run, "ixranix.mdb"), Path.Combine(data, "schema-main.sql"), Path.Combine(data, "data-main.sql"))
        creerBase(Path.Combine(run, "ixranixc.mdb"), Path.Combine(data, "schema-compta.sql"))
        Return run
    End Function

    Friend Sub creerBase(ByVal fichier As String, ByVal ParamArray sql() As String)
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & fichier)
            cn.Open()
            For Each s As String In sql
                Using cmd = cn.CreateCommand()
                    cmd.CommandText = File.ReadAllText(s)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    Friend Function lireIni(ByVal section As String, ByVal cle As String) As String
        Dim buffer As String = Space(255)
        Dim n As Integer = GetPrivateProfileString(section, cle, "", buffer, 255, Filenameini)
        Return Strings.Left(buffer, n)
    End Function

    ''' <summary>A run folder of its own, made the working folder, the library given the program's services,
    ''' the shipped user logged in through frmUser and the bases opened: the state the start leaves.</summary>
    Friend Function ouvrirSession() As String
        Dim run As String = dossierDeTravail()
        Environment.CurrentDirectory = run
        FileNameUser = Path.Combine(run, "ixranix.ini")
        Teleservices.structures_publiques_generalesVB.teleservices_dossier_patient = New Interface_teleservices_dossier_patient_entree
        Teleservices.interface_entree_TLSI.initialiser_librairie(New Interface_teleservices_entree)
        Dim connexion As New frmUser
        connexion.Show()
        Dim limite As Date = Now.AddSeconds(30)
        While Not connexion.IsDisposed AndAlso connexion.Visible AndAlso Now < limite
            Application.DoEvents()
        End While
        varpathdb = lireIni("path", "mdb")
        varpathcdb = varpathdb
        varpathdbc = lireIni("path", "mdbc")
        ouvrir_les_bases_de_données()
        Return run
    End Function

    ''' <summary>The main window shown as the start shows it (its Load opens the patient screen), its clock stopped.</summary>
    Friend Sub montrerPrincipal()
        IxraNix.My.MyProject.Forms.MDIForm1.Show()
        Dim limite As Date = Now.AddSeconds(60)
        While Not (is_form_load("Form2", False) AndAlso IxraNix.My.MyProject.Forms.Form2.Visible) AndAlso Now < limite
            Application.DoEvents()
        End While
        IxraNix.My.MyProject.Forms.MDIForm1.Timer2.Enabled = False
    End Sub

    ''' <summary>Answers the program's message boxes with the given answer, the password or the CPS card's code the
    ''' main window's start asks and the library's input box, while a test waits; keeps the messages' texts and their titles.</summary>
    Friend Class Repondeur
        Implements IDisposable
        Private WithEvents minuteur As New Timer With {.Interval = 100}
        Friend reponse As DialogResult
        ' What is typed in the library's input box (Teleservices.myInputBox).
        Friend saisie As String = ""
        Friend ReadOnly textes As New List(Of String)
        Friend ReadOnly titres As New List(Of String)
        Friend Sub New(Optional ByVal r As DialogResult = DialogResult.Yes)
            reponse = r
            minuteur.Start()
        End Sub
        Private Sub minuteur_Tick(sender As Object, e As EventArgs) Handles minuteur.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If f.GetType().Name.Contains("MessageBox") Then
                    Dim champ = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Dim texte As String = If(champ Is Nothing, f.Text, CStr(champ.GetValue(f)))
                    textes.Add(texte)
                    titres.Add(f.Text & ":" & texte)
                    f.DialogResult = reponse
                ElseIf TypeOf f Is FormMpas AndAlso f.Visible Then
                    CType(f, FormMpas).Text1.Text = "medecin"
                    CType(f, FormMpas).BtOk.PerformClick()
                ElseIf TypeOf f Is Teleservices.fcodepin AndAlso f.Visible AndAlso CType(f, Teleservices.fcodepin).Text1.Text = "" Then
                    ' The CPS card's code the start asks with the reader on (the test card's, stubs/cartes/CPS.txt).
                    ' (Clicked after this tick: the messages its click shows are answered by the next ticks.)
                    Dim pin As Teleservices.fcodepin = CType(f, Teleservices.fcodepin)
                    pin.Text1.Text = "1234"
                    pin.BeginInvoke(New MethodInvoker(AddressOf pin.Command1.PerformClick))
                ElseIf TypeOf f Is Teleservices.myInputBox AndAlso f.Visible Then
                    f.Controls.Find("TextBox1", True)(0).Text = saisie
                    CType(f.Controls.Find("Button1", True)(0), Button).PerformClick()
                End If
            Next
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            minuteur.Dispose()
        End Sub
    End Class

    ' Runs an action once on the first screen of type T shown (a dialog the program opens modally) while a test
    ' waits; a failure of the action closes the screen and is raised again at the end.
    Friend Class Pilote(Of T As Form)
        Implements IDisposable
        Private WithEvents minuteur As New Timer With {.Interval = 100}
        Private ReadOnly action As Action(Of T)
        Friend fait As Boolean
        Private erreur As Exception
        Friend Sub New(ByVal a As Action(Of T))
            action = a
            minuteur.Start()
        End Sub
        Private Sub minuteur_Tick(sender As Object, e As EventArgs) Handles minuteur.Tick
            Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
            If f Is Nothing OrElse fait Then Exit Sub
            fait = True
            Try
                action(f)
            Catch ex As Exception
                erreur = ex
                f.Close()
            End Try
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            minuteur.Dispose()
            If erreur IsNot Nothing Then Throw New Exception("dans " & GetType(T).Name, erreur)
        End Sub
    End Class

    ' Closes the screens a test opened; with garderPrincipal the main window and the patient screen stay.
    Friend Sub fermerTout(Optional ByVal garderPrincipal As Boolean = False)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not (garderPrincipal AndAlso (TypeOf f Is MDIForm1 OrElse TypeOf f Is Form2)) Then f.Dispose()
        Next
    End Sub

    ' One field of the first row a query gives (Nothing when none), from the main base or the one given.
    Friend Function lire(ByVal sql As String, ByVal champ As String, Optional ByVal base As DAO.Database = Nothing) As Object
        Dim rs As DAO.Recordset = If(base, mydb).OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Try
            Return If(rs.EOF, Nothing, rs.Fields(champ).Value)
        Finally
            rs.Close()
        End Try
    End Function

    ' A patient written into the base and made the current one as Form2 makes it.
    Friend Function patientCourant(Optional ByVal nom As String = "MARTIN", Optional ByVal prenom As String = "Paul") As Integer
        Dim rs As DAO.Recordset = mydb.OpenRecordset("select * from patient", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("nom").Value = nom
        rs.Fields("prenom").Value = prenom
        rs.Fields("archivage").Value = False
        rs.Update()
        rs.Close()
        Dim id As Integer = CInt(lire("select max(identifiant) as id from patient", "id"))
        identgene = CStr(id)
        Return id
    End Function

    ' What the tool given ({0}: the file) reads (its text by default) from a PDF that the PDF printer (start.sh, .ci/run)
    ' wrote into ~/PDF since avant and that holds contenu (other prints land there too); "" when none comes within 30 s.
    Friend Function pdfImprime(ByVal avant As Date, ByVal contenu As String, Optional ByVal outil As String = "pdftotext -layout {0} -") As String
        Dim mots() As String = outil.Split({" "c}, 2)
        Dim pdf As New DirectoryInfo(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"))
        Dim limite As Date = Now.AddSeconds(30)
        While Now < limite
            Threading.Thread.Sleep(500)
            pdf.Refresh()
            If Not pdf.Exists Then Continue While
            For Each f As FileInfo In pdf.GetFiles("*.pdf").Where(Function(x) x.LastWriteTime >= avant AndAlso x.Length > 0)
                Dim p As New Process With {.StartInfo = New ProcessStartInfo(mots(0), String.Format(mots(1), """" & f.FullName & """")) With {.UseShellExecute = False, .RedirectStandardOutput = True}}
                p.Start()
                Dim texte As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                If texte.Contains(contenu) Then Return texte
            Next
        End While
        Return ""
    End Function

    ' A key or a click given to a control as the keyboard and the mouse give them to its handlers
    ' (PerformClick needs the button shown on screen); appeler raises any of its events by its On method.
    Friend Sub touche(ByVal c As Control, ByVal k As Keys)
        appeler(c, "OnKeyDown", New KeyEventArgs(k))
    End Sub
    Friend Sub taper(ByVal c As Control, ByVal k As Char)
        appeler(c, "OnKeyPress", New KeyPressEventArgs(k))
    End Sub
    Friend Sub cliquer(ByVal c As Control)
        appeler(c, "OnClick", EventArgs.Empty)
    End Sub
    Friend Sub appeler(ByVal c As Control, ByVal methode As String, Optional ByVal e As EventArgs = Nothing)
        c.GetType().GetMethod(methode, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, New Object() {If(e, EventArgs.Empty)})
    End Sub

End Module
