Imports System.IO
Imports Xunit
Imports IxraNix

''' <summary>
''' The card reader with the shipped ini (reader on, CPS read at the start), through the FISISV32 stand-in and
''' the test cards of stubs/cartes: the CPS card read through its code window gives its practitioner, the
''' Vitale card read from the File menu fills a new record then finds it again, and no card in the reader.
''' </summary>
Public Class CartesTests

    Private Shared Function F2() As Form2
        Return IxraNix.My.MyProject.Forms.Form2
    End Function

    Private Shared Function M() As MDIForm1
        Return IxraNix.My.MyProject.Forms.MDIForm1
    End Function

    ' One session a process, the main window started as the program starts it (no card in the readers yet).
    Private Shared Sub session()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        If mydb IsNot Nothing Then Exit Sub
        ouvrirSession()
        M.Show()
        Application.DoEvents()
        M.Timer2.Enabled = False
    End Sub

    ' The stand-in reads the cards of the folder FISISV32_CARTES names: the shipped ones, or an empty folder.
    Private Shared Sub cartes(ByVal presentes As Boolean)
        Dim dossier As String = Path.Combine(dossierData(), "..", "..", "stubs", "cartes")
        If Not presentes Then
            dossier = Path.Combine(Path.GetTempPath(), "ixranix-sans-carte")
            Directory.CreateDirectory(dossier)
        End If
        Environment.SetEnvironmentVariable("FISISV32_CARTES", dossier)
    End Sub

    <Fact>
    Public Sub Carte_CPS_lue_par_son_code_donne_son_praticien()
        Using r As New Repondeur
            session()
            ' The start (with no card in the reader) started the reader, as the DMP start waits for.
            Assert.True(ccmLance)
            ' A second practitioner holds the test card; the start's CPS reading makes him the user.
            mydb.Execute("update utilisateurs set noidentnat = null")
            mydb.Execute("insert into utilisateurs (Identifiant, nomuti, nom, prenom, Ini, noidentnat) values (2, 'dupont', 'DUPONT', 'Marc', '" & Filenameini & "', '99900012345')")
            cartes(True)
            M.initialisationCPS()
            Assert.Equal("2", G_IdentUser)
            Assert.Equal("dupont", G_profilUser)
        End Using
    End Sub

    <Fact>
    Public Sub Carte_Vitale_lue_remplit_un_nouveau_dossier_puis_le_retrouve()
        Using r As New Repondeur
            session()
            cartes(True)
            ' The card holds the insured and his daughter: the second is chosen.
            r.saisie = "2"
            M._menufichier_7.PerformClick()
            Application.DoEvents()
            Dim id As Object = lire("select identifiant from patient where nom = 'MARTIN' and prenom = 'LEA'", "identifiant")
            Assert.NotNull(id)
            Dim sql As String = "select * from patient where identifiant = " & id
            Assert.Equal("2120575112346", CStr(lire(sql, "secu")))
            Assert.Equal(New Date(2012, 5, 20), CDate(lire(sql, "dnaiss")).Date)
            Assert.Equal("F", CStr(lire(sql, "sexe")))
            Assert.Equal("12 RUE DES LILAS", CStr(lire(sql, "adresse")))
            Assert.Equal("75012", CStr(lire(sql, "CP")))
            Assert.Equal("PARIS", CStr(lire(sql, "ville")))
            Assert.Equal("1750575112345", CStr(lire(sql, "secuassu")))
            ' Shown in the patient screen.
            Assert.Equal(CStr(id), identgene)
            Assert.Equal("LEA", F2.Prenom.Text.Trim())
            ' Read again, she is found by her NIR and birth date.
            M._menufichier_7.PerformClick()
            Application.DoEvents()
            Assert.Equal(1, CInt(lire("select count(*) as n from patient where nom = 'MARTIN'", "n")))
            Assert.Equal(CStr(id), identgene)
        End Using
    End Sub

    <Fact>
    Public Sub Sans_carte_Vitale_le_programme_le_dit()
        Using r As New Repondeur
            session()
            cartes(False)
            M._menufichier_7.PerformClick()
            Application.DoEvents()
            Assert.Contains(r.textes, Function(t) t.Contains("Carte Vitale absente du lecteur"))
        End Using
    End Sub

End Class
