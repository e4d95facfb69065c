' Creates records in a practice database through DAO: consultations, prescriptions, links from a
' patient to letters, operative reports or correspondence files, information objects attached to a
' consultation, colleagues, treating doctors and specialities. It also computes the latest change
' date of a patient file. New keys usually come from the current maximum plus one, read just
' before inserting. The correspondence and letter helpers write or copy the document into the
' folder `chemin`, then call `CreerLienFichier` to store the link. When `avecobjinfo` is set, they
' also call `creerobjetinfoconsult`, advancing the caller's `identobj` counter by reference.
' `Option Compare Text` makes the VB string comparisons below ignore case.
Option Compare Text
Imports DAO
Imports Microsoft.VisualBasic.Compatibility.VB6
Public Class TLB_IxraNix
    ''' <summary>
    ''' Selects which table and key column `CreerLienFichier` writes to.
    ''' </summary>
    Public Enum eCreerLienFichier
        CreerCourrier = 1
        CreerCRO = 2
        CreerCorrespondance = 3
    End Enum
    ''' <summary>
    ''' Inserts one consultation row for a patient and returns its new key. `datemaj` is set to the
    ''' consultation date, so the row counts toward `DernièreModificationDossier`.
    ''' </summary>
    Public Function CreerConsultation(ByVal db As Database, ByVal identpatient As Integer, ByVal dateconsult As DateTime, ByVal consultant As String, ByVal motif As String, ByVal texte As String, Optional ByVal rtf As String = "") As Integer
        Dim rec As DAO.Recordset
        Dim identconsultation As Integer
        ' The new key is the largest existing one plus one. For example, a maximum of 57 gives 58;
        ' an empty table makes MAX return Null, which gives 1.
        rec = db.OpenRecordset("select max(identconsultation) as max from consultation")
        If rec.EOF Then
            identconsultation = 1
        Else
            If IsDBNull(rec.Fields("max").Value) Then
                identconsultation = 1
            Else
                identconsultation = rec.Fields("max").Value + 1
            End If
        End If
        rec.Close()
        rec = Nothing
        ' Filtering on key 0 opens a recordset only to get the table layout for `AddNew`.
        rec = db.OpenRecordset("select * from consultation where identconsultation = 0")
        rec.AddNew()
        rec.Fields("identconsultation").Value = identconsultation
        rec.Fields("identifiant").Value = identpatient
        rec.Fields("texte").Value = texte
        ' Only an explicit `Nothing` leaves `rtf` unwritten; the default value is still written.
        If Not IsNothing(rtf) Then
            rec.Fields("rtf").Value = rtf
        End If
        rec.Fields("date").Value = dateconsult
        rec.Fields("consultant").Value = consultant
        rec.Fields("motif").Value = motif
        rec.Fields("datemaj").Value = dateconsult
        rec.Update()
        rec.Close()
        rec = Nothing
        Return identconsultation
    End Function
    ''' <summary>
    ''' Adds a row to `courrier`, `cro` or `correspondance` that links a patient to a file path, and
    ''' returns the key it gave the row.
    ''' </summary>
    Public Function CreerLienFichier(ByVal typ As eCreerLienFichier, ByVal db As DAO.Database, ByVal idpatient As Integer, ByVal nom As String, ByVal nomfichier As String, Optional ByVal datefic As Object = Nothing) As Integer
        Dim rec As DAO.Recordset
        Dim outils As New TLB_Outils
        Dim nomtable As String = ""
        Dim nomchamps As String = ""
        Select Case typ
            Case eCreerLienFichier.CreerCourrier
                nomtable = "courrier"
                nomchamps = "identcourrier"
            Case eCreerLienFichier.CreerCRO
                nomtable = "cro"
                nomchamps = "identcro"
            Case eCreerLienFichier.CreerCorrespondance
                nomtable = "correspondance"
                nomchamps = "identcorrespondance"
            Case Else
                CreerLienFichier = 0
        End Select
        rec = db.OpenRecordset("select * from " & nomtable & " where " & nomchamps & " = 0")
        rec.AddNew()
        ' The key is the maximum reported by `BaseUtil.RécupererIdentMax` for that table and
        ' column, plus one.
        rec.Fields(nomchamps).Value = BaseUtil.RécupererIdentMax(db, nomtable, nomchamps, True) + 1
        ' The display name is cut to its first 250 characters.
        rec.Fields("nom").Value = Left(nom, 250)
        rec.Fields("nomfichier").Value = nomfichier
        rec.Fields("identifiant").Value = idpatient
        ' Dates are written only when `datefic` is a date or a string that parses as one. The
        ' default `Nothing` writes no date. Correspondance rows get only `datemaj`, never `date`.
        If Not IsDBNull(datefic) Then
            If IsDate(datefic) Then
                If LCase(nomtable) <> "correspondance" Then
                    rec.Fields("date").Value = datefic
                End If
                rec.Fields("datemaj").Value = datefic
            End If
        End If
        ' The key is read before `Update`, because after `Update` the recordset no longer sits on
        ' the new row.
        CreerLienFichier = rec.Fields(nomchamps).Value
        rec.Update()
        rec.Close()
        rec = Nothing
    End Function
    ''' <summary>
    ''' Inserts a prescription row in the same way as `CreerConsultation`, with an optional second
    ''' text, and returns its key.
    ''' </summary>
    Public Function CreerOrdonnance(ByVal db As Database, ByVal identpatient As Integer, ByVal dateconsult As DateTime, ByVal consultant As String, ByVal texte As String, Optional ByVal rtf As String = "", Optional ByVal texte2 As String = "") As Integer
        Dim rec As DAO.Recordset
        Dim identOrdonnance As Integer
        ' The maximum is read through a read-only snapshot; the insert below uses a dynaset, which
        ' can be updated.
        rec = db.OpenRecordset("select max(identOrdonnance) as max from Ordonnance", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If rec.EOF Then
            identOrdonnance = 1
        Else
            If IsDBNull(rec.Fields("max").Value) Then
                identOrdonnance = 1
            Else
                identOrdonnance = rec.Fields("max").Value + 1
            End If
        End If
        rec.Close()
        rec = Nothing
        rec = db.OpenRecordset("select * from Ordonnance where identOrdonnance = 0", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rec.AddNew()
        rec.Fields("identOrdonnance").Value = identOrdonnance
        rec.Fields("identifiant").Value = identpatient
        rec.Fields("texte").Value = texte
        ' As with `rtf`, only an explicit `Nothing` skips `texte2`.
        If Not IsNothing(rtf) Then
            rec.Fields("rtf").Value = rtf
        End If
        If Not IsNothing(texte2) Then
            rec.Fields("texte2").Value = texte2
        End If
        rec.Fields("date").Value = dateconsult
        rec.Fields("datemaj").Value = dateconsult
        rec.Fields("consultant").Value = consultant
        rec.Update()
        rec.Close()
        rec = Nothing
        Return identOrdonnance
    End Function
    ''' <summary>
    ''' Appends an "objinfo" row attached to a consultation and returns the key the caller supplied;
    ''' this method does not allocate keys.
    ''' </summary>
    Public Function creerobjetinfoconsult(ByRef db As DAO.Database, ByVal identpatient As Integer, ByVal dateconsult As DateTime, ByVal nom As String, ByVal chemin As String, ByVal identconsult As Integer, ByVal identobj As Integer) As Integer
        Dim rec As DAO.Recordset
        ' Append-only mode opens the table for adding without loading its existing rows.
        rec = db.OpenRecordset("select * from objet", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbAppendOnly)
        rec.AddNew()
        rec.Fields("identobjet").Value = identobj
        rec.Fields("typeobjet").Value = "objinfo"
        rec.Fields("attachobjet").Value = "consultation"
        rec.Fields("identattach").Value = identconsult
        rec.Fields("identpatient").Value = identpatient
        rec.Fields("nomfichier").Value = nom
        rec.Fields("dateobjet").Value = dateconsult
        rec.Fields("chemin").Value = chemin
        rec.Fields("datemaj").Value = dateconsult
        rec.Update()
        rec.Close()
        rec = Nothing
        creerobjetinfoconsult = identobj
    End Function
    ''' <summary>
    ''' Copies an external file into `chemin` as a correspondence, links it to the patient, and
    ''' optionally adds an information object. It returns the object key when `avecobjinfo` is set,
    ''' otherwise the correspondence key, and 0 when it exits early.
    ''' </summary>
    Public Function Creercorrespondancelienfichier(ByRef db As DAO.Database, ByVal identpatient As Integer, ByVal dateconsult As DateTime, ByVal consultant As String, ByVal nom As String, ByVal identc As Integer, ByVal ficentree As String, ByVal chemin As String, ByVal avecobjinfo As Boolean, Optional ByRef identconsult As Integer = Nothing, Optional ByRef identobj As Integer = Nothing) As Integer
        Dim ident As Integer
        If ficentree = "" Then
            Exit Function
        End If
        Dim extension As String
        ' The extension is everything after the last dot. For "c:\x\lettre.doc", length 15 minus
        ' the dot at position 12 keeps "doc". A name with no dot keeps the whole string.
        extension = Right(ficentree, Len(ficentree) - InStrRev(ficentree, ".", , CompareMethod.Text))
        'on verifie que le fichier existe
        If UCase(Left(ficentree, 2)) = "D:" Or Left(ficentree, 2) = "\\" Then
            ' Paths on drive D: or UNC paths return 0 without copying or linking anything.
            Exit Function
        End If
        If Dir(ficentree) <> "" Then
            ' The copy is named "co" plus `identc` in six digits. For example, 42 with "doc" gives
            ' "co000042.doc". `chemin` must already end with a separator, because it is joined
            ' directly.
            FileCopy(ficentree, chemin & "co" & Support.Format(identc, "000000") & "." & extension)
            ident = CreerLienFichier(eCreerLienFichier.CreerCorrespondance, db, identpatient, nom & " " & Support.Format(dateconsult, "dd/mm/yyyy"), chemin & "co" & Support.Format(identc, "000000") & "." & extension, dateconsult)
            If avecobjinfo = True Then
                ' `identobj` is passed by reference, so the caller's counter moves on by one for
                ' each object created.
                identobj = identobj + 1
                ident = creerobjetinfoconsult(db, identpatient, dateconsult, "cor" & Support.Format(ident, "#####0"), chemin, identconsult, identobj)
            End If
        Else
            ' A missing source file still gets a correspondence row, pointing at "conontrouve.txt"
            ' in `chemin`.
            ident = CreerLienFichier(eCreerLienFichier.CreerCorrespondance, db, identpatient, nom & " " & Support.Format(dateconsult, "dd/mm/yyyy"), chemin & "conontrouve.txt", dateconsult)
            If avecobjinfo = True Then
                identobj = identobj + 1
                ident = creerobjetinfoconsult(db, identpatient, dateconsult, "cor" & Support.Format(ident, "#####0"), chemin, identconsult, identobj)
            End If
        End If
        Creercorrespondancelienfichier = ident
    End Function
    ''' <summary>
    ''' Writes RTF text to "co" plus `identc` in six digits with ".rtf" in `chemin`, then links it
    ''' as a correspondence. It optionally adds an information object named after `identc`.
    ''' </summary>
    Public Function Creercorrespondancedepuisrtf(ByRef db As DAO.Database, ByVal identpatient As Integer, ByVal dateconsult As DateTime, ByVal consultant As String, ByVal nom As String, ByVal rtf As String, ByVal identc As Integer, ByVal chemin As String, ByVal avecobjinfo As Boolean, Optional ByRef identconsult As Integer = Nothing, Optional ByRef identobj As Integer = Nothing) As Integer
        Dim ident As Integer
        ' Output mode replaces any existing file of that name. File number 1 must not already be
        ' open.
        FileOpen(1, chemin & "co" & Support.Format(identc, "000000") & ".rtf", OpenMode.Output)
        PrintLine(1, rtf)
        FileClose(1)
        ident = CreerLienFichier(eCreerLienFichier.CreerCorrespondance, db, identpatient, nom & " " & Support.Format(dateconsult, "dd/mm/yyyy"), chemin & "co" & Support.Format(identc, "000000") & ".rtf", (dateconsult))
        If avecobjinfo = True Then
            identobj = identobj + 1
            ident = creerobjetinfoconsult(db, identpatient, dateconsult, "cor" & Support.Format(identc, "#####0"), chemin, identconsult, identobj)
        End If
        Creercorrespondancedepuisrtf = ident
    End Function
    ''' <summary>
    ''' Same flow as `Creercorrespondancedepuisrtf`, but the file is prefixed "cr", is linked in
    ''' `courrier` under the bare `nom`, and the object is named "cou" plus `identc`.
    ''' </summary>
    Public Function Creercourrierdepuisrtf(ByRef db As DAO.Database, ByVal identpatient As Integer, ByVal dateconsult As DateTime, ByVal consultant As String, ByVal nom As String, ByVal rtf As String, ByVal identc As Integer, ByVal chemin As String, ByVal avecobjinfo As Boolean, Optional ByRef identconsult As Integer = Nothing, Optional ByRef identobj As Integer = Nothing) As Integer
        Dim ident As Integer
        FileOpen(1, chemin & "cr" & Support.Format(identc, "000000") & ".rtf", OpenMode.Output)
        PrintLine(1, rtf)
        FileClose(1)
        ident = CreerLienFichier(eCreerLienFichier.CreerCourrier, db, identpatient, nom, chemin & "cr" & Support.Format(identc, "000000") & ".rtf", dateconsult)
        If avecobjinfo = True Then
            identobj = identobj + 1
            ident = creerobjetinfoconsult(db, identpatient, dateconsult, "cou" & Support.Format(identc, "#####0"), chemin, identconsult, identobj)
        End If
        Creercourrierdepuisrtf = ident
    End Function

    ''' <summary>
    ''' Returns 780 when a `recherchetype` table can be opened and 770 otherwise. `On Error Resume
    ''' Next` turns a failed open into the lower number.
    ''' </summary>
    Public Function VersionBaseIxraNix(ByRef d As DAO.Database) As Integer
        Dim r As DAO.Recordset
        VersionBaseIxraNix = 770
        On Error Resume Next
        r = d.OpenRecordset("select * from recherchetype")
        If Err.Number = 0 Then
            VersionBaseIxraNix = 780
        End If
        r.Close()
        r = Nothing
    End Function

    ''' <summary>
    ''' Returns the latest change date found across the patient row and every linked table. The
    ''' result never goes below 01/01/1900.
    ''' </summary>
    Public Function DernièreModificationDossier(ByRef db As DAO.Database, ByVal idpat As Integer) As DateTime
        Dim r As DAO.Recordset
        Dim date1, date2 As DateTime
        DernièreModificationDossier = CDate("01/01/1900")
        ' date la plus ancienne pour un patient existant : le 1er Janvier 1900, date d'ajout de champs datecre et datemaj dans la table patient
        If VersionBaseIxraNix(db) < 780 Then
            Exit Function
        End If
        'patient
        r = Nothing
        r = db.OpenRecordset("select datemaj, datecre from patient where identifiant = " & idpat)
        ' An unknown patient also gets the floor date.
        If r.EOF Then
            r.Close()
            r = Nothing
            Exit Function
        End If
        date1 = DateZeroSiNull(r.Fields("datecre"))
        date2 = DateZeroSiNull(r.Fields("datemaj"))
        ' Each table below can only raise the running result, never lower it.
        If date2 > DernièreModificationDossier Then DernièreModificationDossier = date2
        r.Close()
        r = Nothing
        'consultation
        r = db.OpenRecordset("select max(datemaj) as maxdate from consultation where identifiant = " & idpat)
        If Not r.EOF Then
            date2 = DateZeroSiNull(r.Fields("maxdate"))
            If date2 > DernièreModificationDossier Then DernièreModificationDossier = date2
        End If
        r.Close()
        r = Nothing
        'courrier
        r = db.OpenRecordset("select max(datemaj) as maxdate from courrier where identifiant = " & idpat)
        If Not r.EOF Then
            date2 = DateZeroSiNull(r.Fields("maxdate"))
            If date2 > DernièreModificationDossier Then DernièreModificationDossier = date2
        End If
        r.Close()
        r = Nothing
        'cro
        r = db.OpenRecordset("select max(datemaj) as maxdate from cro where identifiant = " & idpat)
        If Not r.EOF Then
            date2 = DateZeroSiNull(r.Fields("maxdate"))
            If date2 > DernièreModificationDossier Then DernièreModificationDossier = date2
        End If
        r.Close()
        r = Nothing
        'correspondance
        r = db.OpenRecordset("select max(datemaj) as maxdate from correspondance where identifiant = " & idpat)
        If Not r.EOF Then
            date2 = DateZeroSiNull(r.Fields("maxdate"))
            If date2 > DernièreModificationDossier Then DernièreModificationDossier = date2
        End If
        r.Close()
        r = Nothing
        'objet
        r = db.OpenRecordset("select max(dateobjet) as maxdate from objet where identpatient = " & idpat)
        If Not r.EOF Then
            date2 = DateZeroSiNull(r.Fields("maxdate"))
            If date2 > DernièreModificationDossier Then DernièreModificationDossier = date2
        End If
        r.Close()
        r = Nothing
        'ordonnance
        r = db.OpenRecordset("select max(datemaj) as maxdate from ordonnance where identifiant = " & idpat)
        If Not r.EOF Then
            date2 = DateZeroSiNull(r.Fields("maxdate"))
            If date2 > DernièreModificationDossier Then DernièreModificationDossier = date2
        End If
        r.Close()
        r = Nothing
        'BIOEXAMEN
        r = db.OpenRecordset("select max(date_presc) as maxdate1, max(date_result) as maxdate2 from bioexamen where id_patient = " & idpat)
        If Not r.EOF Then
            date2 = DateZeroSiNull(r.Fields("maxdate1"))
            If date2 > DernièreModificationDossier Then DernièreModificationDossier = date2
            date2 = DateZeroSiNull(r.Fields("maxdate2"))
            If date2 > DernièreModificationDossier Then DernièreModificationDossier = date2
        End If
        r.Close()
        r = Nothing
        r = db.OpenRecordset("select max(date_presc) as maxdate1, max(date_result) as maxdate2 from bioexamen where id_patient = " & idpat)
        If Not r.EOF Then
            date2 = DateZeroSiNull(r.Fields("maxdate1"))
            If date2 > DernièreModificationDossier Then DernièreModificationDossier = date2
            date2 = DateZeroSiNull(r.Fields("maxdate2"))
            If date2 > DernièreModificationDossier Then DernièreModificationDossier = date2
        End If
        r.Close()
        r = Nothing
    End Function
    ''' <summary>
    ''' Takes a DAO field, accessed late-bound, and maps a Null value to OLE Automation date 0, that
    ''' is 30/12/1899.
    ''' </summary>
    Private Function DateZeroSiNull(ByVal entree As Object) As DateTime
        If IsDBNull(entree.value) Then
            DateZeroSiNull = Date.FromOADate(0)
        Else
            DateZeroSiNull = entree.value
        End If
    End Function

    ''' <summary>
    ''' Inserts a colleague and returns its key. An `identifiant` of 0 asks for a new key (the
    ''' maximum plus one); any other value is stored as given.
    ''' </summary>
    Public Function CreerConfrere(ByRef db As Database, ByVal identifiant As Integer, ByVal titre As String, ByVal nom As String, ByVal prenom As String, ByVal adresse As String, ByVal cp As String, ByVal ville As String, ByVal telephone As String) As Integer
        Dim rec As DAO.Recordset
        rec = db.OpenRecordset("select * from confrere where identconfrere = 0")
        rec.AddNew()
        If identifiant <> 0 Then
            rec.Fields("identconfrere").Value = identifiant
        Else
            rec.Fields("identconfrere").Value = BaseUtil.RécupererIdentMax(db, "confrere", "identconfrere", True) + 1
        End If
        rec.Fields("nom").Value = nom
        rec.Fields("prenom").Value = prenom
        rec.Fields("civilite").Value = titre
        rec.Fields("civilite").Value = titre
        rec.Fields("adresse").Value = adresse
        ' An empty postcode leaves the `cp` field at its table default.
        If Len(cp) > 0 Then
            rec.Fields("cp").Value = cp
        End If
        rec.Fields("ville").Value = ville
        rec.Fields("tel").Value = telephone
        ' Read before `Update`, for the same reason as in `CreerLienFichier`.
        CreerConfrere = rec.Fields("identconfrere").Value
        rec.Update()
        rec.Close()
        rec = Nothing
    End Function
    ''' <summary>
    ''' Links a patient (`identgene`) to a colleague with a convention, colour and text, and returns
    ''' the row key as it reads after `AddNew`.
    ''' </summary>
    Public Function CreerMedTraitant(ByRef db As Database, ByVal identpatient As Integer, ByVal identconfrere As Integer, ByVal convention As String, Optional ByRef texte As String = "", Optional ByRef color As String = "") As Integer
        Dim rec As DAO.Recordset
        rec = db.OpenRecordset("select * from medtraitant where identmedtarit = 0")
        rec.AddNew()
        rec.Fields("identgene").Value = identpatient
        rec.Fields("identconfrere").Value = identconfrere
        rec.Fields("convention").Value = convention
        ' Only `Nothing` gets the fixed colour value; the default passes through as given.
        If IsNothing(color) Then
            rec.Fields("color").Value = "-2147483640"
        Else
            rec.Fields("color").Value = color
        End If
        If IsNothing(texte) Then
            rec.Fields("texte").Value = ""
        Else
            rec.Fields("texte").Value = texte
        End If
        CreerMedTraitant = rec.Fields("identmedtarit").Value
        rec.Update()
        rec.Close()
        rec = Nothing
    End Function
    Public Function CreerSpecialite(ByRef db As Database, ByVal libelle As String) As Integer
        Dim rec As DAO.Recordset
        ' Finds a speciality by exact label or creates it, returning its key in both cases. Inner
        ' double quotes are doubled to fit the SQL literal, so a"b becomes "a""b".
        rec = db.OpenRecordset("select * from specialites where specialite = """ & Replace(libelle, """", """""") & """")
        If rec.EOF Then
            rec.AddNew()
            rec.Fields("specialite").Value = libelle
            ' The key is taken from the new row before `Update`, while the recordset still sits on
            ' it.
            CreerSpecialite = rec.Fields("identspe").Value
            rec.Update()
        Else
            CreerSpecialite = rec.Fields("identspe").Value
        End If
        rec.Close()
        rec = Nothing
    End Function

    ''' <summary>
    ''' Returns an empty string for a Null field value, otherwise the value converted to a string.
    ''' </summary>
    Private Function myVideSiNull(ByVal p As Object) As String
        If IsDBNull(p.value) Then
            myVideSiNull = ""
        Else
            myVideSiNull = p.value
        End If
    End Function
End Class
