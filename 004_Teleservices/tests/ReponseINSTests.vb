Imports System.IO
Imports Xunit
Imports Teleservices

''' <summary>
''' Reading an INSi search answer: the active INS, the former ones and the identity traits; an
''' answer with code 00 but an incomplete identity is refused.
''' </summary>
Public Class ReponseINSTests
    Implements IDisposable

    Private ReadOnly dossier As String

    Public Sub New()
        dossier = Path.Combine(Path.GetTempPath(), "teleservices_" & Guid.NewGuid().ToString("N"))
        structures_publiques_generalesVB.teleservices_dossier_patient = New DossierPatientFactice(dossier)
        ServiceCommon.NIR_Assure = "1850712345678"
        ServiceCommon.Cle_NIR_Assure = "65"
        ServiceCommon.NIR_Beneficiaire = ""
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        structures_publiques_generalesVB.teleservices_dossier_patient = Nothing
        INSservice.ins_assure = Nothing
        Try
            Directory.Delete(dossier, True)
        Catch
        End Try
    End Sub

    Private Function reponse(ByVal tiq As String) As String
        Dim chemin As String = Path.Combine(dossier, "rep.xml")
        File.WriteAllText(chemin,
            "<rep xmlns:r=""http://www.cnamts.fr/INSiResultat""><r:RESULTAT><r:CR><r:CODECR>00</r:CODECR><r:LIBELLECR>OK</r:LIBELLECR></r:CR>" &
            "<r:INDIVIDU><r:INSACTIF><r:IdIndividu><r:NumIdentifiant>2850375115123</r:NumIdentifiant><r:Cle>45</r:Cle></r:IdIndividu><r:OID>1.2.250.1.213.1.4.8</r:OID></r:INSACTIF>" &
            "<r:INSHISTO><r:IdIndividu><r:NumIdentifiant>2850375115999</r:NumIdentifiant><r:Cle>12</r:Cle></r:IdIndividu><r:OID>1.2.250.1.213.1.4.8</r:OID></r:INSHISTO>" &
            "<r:TIQ>" & tiq & "</r:TIQ></r:INDIVIDU></r:RESULTAT></rep>")
        Return chemin
    End Function

    <Fact>
    Public Sub ReponseINS_INSActifHistoriqueEtTraits()
        INSservice.handle_INS_response("", reponse("<r:NomNaissance>MARTIN</r:NomNaissance><r:ListePrenom>MARIE ANNE</r:ListePrenom><r:Sexe>F</r:Sexe><r:DateNaissance>1985-03-12</r:DateNaissance><r:LieuNaissance>75115</r:LieuNaissance>"))
        Dim ins As INDIVIDU_INS = INSservice.ins_assure
        Assert.Equal("00", ins.code)
        Assert.Equal("285037511512345", ins.NirIndividu)
        Assert.Equal(2, ins.ins_histo.Count)
        Assert.Equal("2850375115999", ins.ins_histo(1).num_identifiant)
        Assert.Equal("MARTIN", ins.nom_naissance)
        ' Without a first name of its own, the first of the list is taken.
        Assert.Equal("MARIE", ins.prenom)
        Assert.True(File.Exists(Path.Combine(dossier, "TLSI", "FisiINS.log")))
    End Sub

    <Fact>
    Public Sub ReponseINS_IdentiteIncompleteRefusee()
        Dim ex = Assert.Throws(Of INSservice.RetourINSException)(
            Sub() INSservice.handle_INS_response("", reponse("<r:NomNaissance>MARTIN</r:NomNaissance><r:DateNaissance>1985-03-12</r:DateNaissance>")))
        Assert.Contains("Sexe Vide", ex.erreur)
    End Sub

End Class
