Imports System.IO
Imports Xunit
Imports Teleservices

''' <summary>
''' Reading the teleservices' answers once they are saved (the IMTi declared doctor, the DMTi
''' receipt recorded in HistoriqueDMT), and the Vitale card blocks as the card library passes them.
''' </summary>
Public Class ReponsesTeleservicesTests
    Implements IDisposable

    ''' <summary>The program's side as the DMTi recording needs it: its SESAM base.</summary>
    Private Class Librairie
        Implements Teleservices_interface
        ''' <summary>
        ''' Returned by getSesam32. The DMT test sets it before registering this object with the
        ''' library.
        ''' </summary>
        Public base As DAO.Database
        ''' <summary>
        ''' Always answers Ok, so no message box waits for a user during a test.
        ''' </summary>
        Public Function afficherPopUp(message As String, type As PopupErreurType, titre As String) As MsgBoxResult Implements Teleservices_interface.afficherPopUp
            Return MsgBoxResult.Ok
        End Function
        ''' <summary>
        ''' Log lines are dropped.
        ''' </summary>
        Public Sub ajouteLogApplication(message As String) Implements Teleservices_interface.ajouteLogApplication
        End Sub
        ''' <summary>
        ''' handle_DMT_response writes HistoriqueDMT through this base, and the test reads the row
        ''' back through the same object.
        ''' </summary>
        Public Function getSesam32() As DAO.Database Implements Teleservices_interface.getSesam32
            Return base
        End Function
        ''' <summary>
        ''' This and the remaining patient and practitioner queries return Nothing or an empty
        ''' string; the tests here do not rely on them.
        ''' </summary>
        Public Function getRecordsetPatientCourant() As DAO.Recordset Implements Teleservices_interface.getRecordsetPatientCourant
            Return Nothing
        End Function
        Public Function getIdentifiantPatientCourant() As String Implements Teleservices_interface.getIdentifiantPatientCourant
            Return ""
        End Function
        Public Function getInfosPatientCourant() As structures_publiques_cartevitale.donnpatass Implements Teleservices_interface.getInfosPatientCourant
            Return Nothing
        End Function
        Public Function getInfosPatientBaseIdent(idPatient As Integer) As structures_publiques_cartevitale.donnpatass Implements Teleservices_interface.getInfosPatientBaseIdent
            Return Nothing
        End Function
        Public Function getInfosPatientBaseSelection(nir As String, dateNaissance As String, rang As String) As structures_publiques_cartevitale.donnpatass Implements Teleservices_interface.getInfosPatientBaseSelection
            Return Nothing
        End Function
        Public Function getInfosPraticienCourant() As infosPraticien Implements Teleservices_interface.getInfosPraticienCourant
            Return Nothing
        End Function
        Public Function getListePraticiens() As List(Of infosPraticien) Implements Teleservices_interface.getListePraticiens
            Return Nothing
        End Function
        Public Sub fermerApplication() Implements Teleservices_interface.fermerApplication
        End Sub
    End Class

    ''' <summary>
    ''' Created in the constructor because every fichier call writes into it.
    ''' </summary>
    Private ReadOnly dossier As String

    Public Sub New()
        dossier = Path.Combine(Path.GetTempPath(), "teleservices_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dossier)
    End Sub

    ''' <summary>
    ''' Only the library reference is cleared here; the DMT test closes its own base before
    ''' returning.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        structures_publiques_generalesVB.teleservices_librairie = Nothing
        Try
            Directory.Delete(dossier, True)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Writes the XML under the given name and returns the full path, since the handlers take a
    ''' file path rather than text.
    ''' </summary>
    Private Function fichier(ByVal nom As String, ByVal xml As String) As String
        Dim chemin As String = Path.Combine(dossier, nom)
        File.WriteAllText(chemin, xml)
        Return chemin
    End Function

    <Fact>
    Public Sub ReponseIMT_MedecinTraitantLu()
        ' Code 00 with a full IMT block: the handler fills medecinIMT and sets statutIMT_result to
        ' visible.
        Dim visible As String = fichier("imt.xml",
            "<REP xmlns=""urn:test""><SI_INFOMT><TEMPS>2026-12-14T10:00:00Z</TEMPS>" &
            "<MESSAGE><CODE>00</CODE><LIBELLE>OK</LIBELLE></MESSAGE>" &
            "<BENEFICIAIRE><NIROD><NUM>1850712345678</NUM><CLE>65</CLE></NIROD><DATENAI>1985-07-12</DATENAI><RANGNAI>1</RANGNAI>" &
            "<IMT><IDENTIFIANT type=""RPPS"">10001234567</IDENTIFIANT><NOMUSAGE>DURAND</NOMUSAGE><PRENOM>PAUL</PRENOM>" &
            "<ADRESSE><NUMEROVOIE>3</NUMEROVOIE><NOMVOIE>DES LILAS</NOMVOIE><CODEPOSTAL>75015</CODEPOSTAL><COMMUNE>PARIS</COMMUNE></ADRESSE></IMT>" &
            "</BENEFICIAIRE></SI_INFOMT></REP>")
        IMTservice.handle_IMT_response(Nothing, visible)
        Assert.Equal("DURAND", IMTservice.medecinIMT.Nom)
        Assert.Equal("10001234567", IMTservice.medecinIMT.idRPPS)
        Assert.Equal("75015", IMTservice.medecinIMT.codePostal)
        Assert.Equal("1850712345678", IMTservice.medecinIMT.nirBeneficiaire)
        Assert.Equal(Structures_publiques_services.statutIMTResult.Medecin_IMT_visible, Structures_publiques_services.statutIMT_result)

        ' Code 10 with no IMT block. Nom reading "" afterwards shows the doctor from the previous
        ' call is cleared, not kept.
        Dim absent As String = fichier("imt10.xml", "<REP><SI_INFOMT><MESSAGE><CODE>10</CODE></MESSAGE></SI_INFOMT></REP>")
        IMTservice.handle_IMT_response(Nothing, absent)
        Assert.Equal(Structures_publiques_services.statutIMTResult.Medecin_non_IMT_ou_invisible, Structures_publiques_services.statutIMT_result)
        Assert.Equal("", IMTservice.medecinIMT.Nom)
    End Sub

    <Fact>
    Public Sub ReponseDMT_DeclarationEnregistree()
        Dim chemin As String = Path.Combine(dossier, "sesam.mdb")
        Mono.Data.Sqlite.SqliteConnection.CreateFile(chemin)
        Dim programme As New Librairie
        programme.base = OutilsCommunication.openDatabaseMdbOuSql(chemin)
        programme.base.Execute("CREATE TABLE HistoriqueDMT (NumDeclaration TEXT(50), [Date] DATETIME, NIR TEXT(15), PrenomBeneficiaire TEXT(50), NomBeneficiaire TEXT(50), DateNaissance DATETIME, CodeOrganismeDeclaration TEXT(20), NomOrganismeDeclaration TEXT(100), GrandRegime TEXT(5), Teledeclaration BIT)")
        ' Registers the program so DMTiService can reach the base through getSesam32.
        structures_publiques_generalesVB.teleservices_librairie = programme
        ServiceCommon.NIR_Assure = "1850712345678"
        ServiceCommon.NIR_Beneficiaire = ""
        ServiceCommon.nom_usuel = "MARTIN"
        ServiceCommon.prenom_beneficiaire = "MARIE"
        ServiceCommon.Date_Naissance = "19850712"
        ' A new declaration, so nothing from an earlier test is recorded with this one.
        DMTiService.declarationMT = New Structures_publiques_services.DeclarationMT()
        Dim reponse As String = fichier("dmt.xml",
            "<R><REPMTRAIT><DECLARATION><ORGANISME><GRANDREGIME>01</GRANDREGIME><ORGANISME>751</ORGANISME><NOM>CPAM PARIS</NOM></ORGANISME>" &
            "<NUMERO>D-2026-0042</NUMERO></DECLARATION><TEMPS>2026-12-14T10:00:00Z</TEMPS></REPMTRAIT></R>")
        ' True means the answer was read and the row written.
        Assert.True(DMTiService.handle_DMT_response(reponse))

        Dim rs As DAO.Recordset = programme.base.OpenRecordset("select * from HistoriqueDMT", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' EOF false means at least one row was written.
        Assert.False(rs.EOF)
        Assert.Equal("D-2026-0042", fonctionsCommunes.videsinull(rs.Fields("NumDeclaration")))
        Assert.Equal("1850712345678", fonctionsCommunes.videsinull(rs.Fields("NIR")))
        Assert.Equal("CPAM PARIS", fonctionsCommunes.videsinull(rs.Fields("NomOrganismeDeclaration")))
        Assert.Equal("MARTIN", fonctionsCommunes.videsinull(rs.Fields("NomBeneficiaire")))
        ' The row is marked as a teledeclaration.
        Assert.True(CBool(rs.Fields("Teledeclaration").Value))
        rs.Close()
        programme.base.Close()
    End Sub

    <Fact>
    Public Sub BlocCarteVitale_LuEtReecrit()
        ' The first six digits give Type 104. Each <#F> closes a field, so the empty field between
        ' the two separators is kept, while the trailing "reste" has no separator after it and is
        ' not counted: 3 fields.
        Dim bloc As structures_publiques_cartevitale.SSVBloc = Vitale_function.SSVBuffer2Bloc("000104<#F>DUPONT<#F><#F>JEAN<#F>reste")
        Assert.Equal(104, bloc.Type)
        Assert.Equal(3, bloc.FieldsCount)
        Assert.Equal({"DUPONT", "", "JEAN"}, bloc.Fields)
        ' Writing the block back gives the header, then each field followed by <#F>, so the
        ' trailing text is lost on the round trip.
        Assert.Equal("000104<#F>DUPONT<#F><#F>JEAN<#F>", Vitale_function.SSVBloc2Buffer(bloc))
    End Sub

    <Fact>
    Public Sub CarteIdentiteSansDateDeNaissance_ErreurRemonteeAuLieuDeBlocsIncomplets()
        ' The shared reader instance is set before the form is built.
        TLSi_AssertionLibrary2.LectQrCode.lectQrCode_Instance = New TLSi_AssertionLibrary2.LectQrCode
        ' No birth date is given, so the form cannot build complete card blocks from this
        ' identity.
        Dim infos As New TLSi_AssertionLibrary2.LectQrCode.InfosCarteIdentiteClass With {.ins = "285037511512379", .genre = "F", .nomFamille = "MARTIN", .prenom = "MARIE"}
        ' Using disposes the form even when the expected exception does not come and the assertion
        ' fails.
        Using frm As New frmLectQrCode
            Assert.Throws(Of InvalidOperationException)(Sub() frm.creerStructureVitaleDeIdentite(infos))
        End Using
    End Sub

End Class
