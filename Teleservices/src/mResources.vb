Imports System.IO
Imports System.Text

''' <summary>
''' Reference lists the program loads from its resources folder (CommonServices.cheminRessourcesApplication,
''' subfolder "ressources"): the towns with their INSEE code (communes.csv: code;nom), the CCAM acts
''' (ccam.csv: code;libellé) and the rapid diagnostic tests (trod.csv: code;libellé). Missing files
''' leave the lists empty.
''' </summary>
Public Module mResources

    ''' <summary>A CCAM act.</summary>
    Public Class ligneCCAM
        Public code As String = ""
        Public libelle As String = ""
    End Class

    ''' <summary>Rapid diagnostic tests (TROD) that can be recorded.</summary>
    Public listeTROD As New List(Of DMPLibrary.Tools.CDAReader.clTROD)

    Private actesCCAM As List(Of ligneCCAM) = Nothing

    Private Function fichierRessource(ByVal nom As String) As String
        Return Path.Combine(CommonServices.cheminRessourcesApplication, "ressources", nom)
    End Function

    Private Function lireCsv(ByVal nom As String) As List(Of String())
        Dim res As New List(Of String())
        Dim fichier As String = fichierRessource(nom)
        If Not File.Exists(fichier) Then Return res
        For Each ligne As String In File.ReadAllLines(fichier, Encoding.UTF8)
            Dim c As String() = ligne.Split(";"c)
            If c.Length >= 2 AndAlso c(0).Trim().Length > 0 Then res.Add(c)
        Next
        Return res
    End Function

    ''' <summary>
    ''' Fills structures_publiques_generales.liste_villes (INSEE code to town) and liste_villes_nf
    ''' (town in capitals without accents to INSEE code).
    ''' </summary>
    Public Sub charger_villes()
        Dim villes As New Dictionary(Of String, String)
        Dim villesNf As New Dictionary(Of String, String)
        For Each c In lireCsv("communes.csv")
            Dim code As String = c(0).Trim()
            Dim nom As String = c(1).Trim()
            If Not villes.ContainsKey(code) Then villes.Add(code, nom)
            Dim cle As String = interface_generale.SupprimeTousLesAccents(nom).ToUpper()
            If Not villesNf.ContainsKey(cle) Then villesNf.Add(cle, code)
        Next
        structures_publiques_generales.liste_villes = villes
        structures_publiques_generales.liste_villes_nf = villesNf
    End Sub

    Public Sub chargerListeTROD()
        listeTROD = New List(Of DMPLibrary.Tools.CDAReader.clTROD)
        For Each c In lireCsv("trod.csv")
            Dim t As New DMPLibrary.Tools.CDAReader.clTROD
            t.code = c(0).Trim()
            t.libelle = c(1).Trim()
            listeTROD.Add(t)
        Next
    End Sub

    ''' <summary>
    ''' At most nbMax CCAM acts whose label contains texte (and whose code starts with prefixeCode
    ''' when given), in the order of the file.
    ''' </summary>
    Public Function rechercheActeCCAMHorsCabinetParLibelle(ByVal texte As String, ByVal nbMax As Integer, ByVal prefixeCode As String) As List(Of ligneCCAM)
        If actesCCAM Is Nothing Then
            actesCCAM = New List(Of ligneCCAM)
            For Each c In lireCsv("ccam.csv")
                actesCCAM.Add(New ligneCCAM With {.code = c(0).Trim(), .libelle = c(1).Trim()})
            Next
        End If
        Dim res As New List(Of ligneCCAM)
        Dim cherche As String = fonctionsCommunes.videsinothing(texte).ToUpper()
        For Each a As ligneCCAM In actesCCAM
            If res.Count >= nbMax Then Exit For
            If Not String.IsNullOrEmpty(prefixeCode) AndAlso Not a.code.StartsWith(prefixeCode, StringComparison.OrdinalIgnoreCase) Then Continue For
            If a.libelle.ToUpper().Contains(cherche) Then res.Add(a)
        Next
        Return res
    End Function

End Module
