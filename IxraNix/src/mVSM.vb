Option Strict Off
Option Explicit On

Imports DAO

''' <summary>
''' The medical summary (VSM) of a patient as the program holds it: his identity, and from his
''' structured history (S_DonneePatient with the dictionary S_Dictionnaire) the pathologies, the
''' allergies and the long-term treatments, by the dictionary type of each entry.
''' </summary>
Module mVSM

    ''' <summary>
    ''' Builds a summary document from two queries: the patient row gives the identity, then each
    ''' history entry that is not marked deleted is sorted into treatments, allergies or pathologies
    ''' by its dictionary type.
    ''' </summary>
    Public Function creerStructureDonneesVSM_IxraNix(ByVal idPatient As String, ByVal base As Database, ByVal options As Object) As DMPLibrary.Tools.CDAReader.CDAFile
        Dim cda As New DMPLibrary.Tools.CDAReader.CDAFile
        cda.titre = "Volet de synthèse médicale"
        cda.dateCDA = Now
        ' Val turns the id text into a number before it goes into the SQL, so text that does not
        ' start with digits becomes 0.
        Dim rs As Recordset = base.OpenRecordset("select * from patient where identifiant = " & Val(idPatient), RecordsetTypeEnum.dbOpenSnapshot, options)
        ' When no patient row matches, cda.patient is never set and the document goes on without
        ' an identity.
        If Not rs.EOF Then
            cda.patient = New DMPLibrary.Tools.CDAReader.clUnePersonne
            cda.patient.id = CStr(rs.Fields("identifiant").Value)
            cda.patient.nom = Trim(fonctionsCommunes.videsinull(rs.Fields("nom")))
            cda.patient.prenom = Trim(fonctionsCommunes.videsinull(rs.Fields("prenom")))
        End If
        rs.Close()

        Dim pathos As New DMPLibrary.Tools.CDAReader.clPathologies
        ' Because of the INNER JOIN, history rows with no matching dictionary entry are not
        ' returned.
        rs = base.OpenRecordset("select S_DonneePatient.commentaire, S_DonneePatient.Supprime, S_Dictionnaire.type, S_Dictionnaire.code, S_Dictionnaire.libelle from S_DonneePatient INNER JOIN S_Dictionnaire ON S_DonneePatient.iddictionnaire = S_Dictionnaire.id where idPatient = " & Val(idPatient), RecordsetTypeEnum.dbOpenSnapshot, options)
        Do While Not rs.EOF
            ' Supprime is read as a number, and any nonzero value skips the row. For example, "1"
            ' skips it and "0" keeps it.
            If Not CBool(Val(fonctionsCommunes.videsinull(rs.Fields("Supprime")))) Then
                Dim libelle As String = Trim(fonctionsCommunes.videsinull(rs.Fields("libelle")))
                Dim code As String = Trim(fonctionsCommunes.videsinull(rs.Fields("code")))
                ' The type is trimmed and lowercased before matching, so " Allergie" still lands
                ' in allergies. Both spellings of médicament are listed.
                Select Case LCase(Trim(fonctionsCommunes.videsinull(rs.Fields("type"))))
                    Case "medicament", "médicament", "traitement"
                        Dim t As New DMPLibrary.Tools.CDAReader.clTraitementAuLongCours
                        t.medicament = libelle
                        t.code = code
                        pathos.traitements.Add(t)
                    Case "allergie"
                        Dim a As New DMPLibrary.Tools.CDAReader.clUnePathologie
                        a.nomPatho = libelle
                        a.codePatho = code
                        pathos.allergies.Add(a)
                    ' Every other type, including an empty one, becomes a pathology, and only
                    ' pathologies keep the comment as their state.
                    Case Else
                        Dim p As New DMPLibrary.Tools.CDAReader.clUnePathologie
                        p.nomPatho = libelle
                        p.codePatho = code
                        p.etat = Trim(fonctionsCommunes.videsinull(rs.Fields("commentaire")))
                        pathos.pathologies.Add(p)
                End Select
            End If
            rs.MoveNext()
        Loop
        rs.Close()
        ' The pathologies block is attached only when at least one of the three lists has an
        ' entry.
        If pathos.pathologies.Count + pathos.allergies.Count + pathos.traitements.Count > 0 Then cda.pathologies = pathos
        Return cda
    End Function

End Module
