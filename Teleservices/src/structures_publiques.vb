' Shared module-level state and helpers for the teleservices code: plain parameter holders, global
' database and library handles, DMP patient identity fields, string utilities and a payment-link
' builder. The string helpers centre on Extr, which walks a separator-delimited string by storing
' its read cursor inside the string itself; ExtrNum, ExtrBool and the error-label helpers build on
' it. Error labels are chained as sep0-separated fields holding text, previous code and new code,
' and each added message is indented by the accumulated code. Formatting depends on public fields
' such as vformatel, SepDeci and AutreSepDeci, which callers must set first. Option Compare Text
' makes string = and Select Case comparisons here case-insensitive.
Option Compare Text

Imports System.DateTime
Imports DAO
Imports System.Security.Permissions

Public Module structures_publiques_generalesVB

    ''' <summary>
    ''' Plain field holder with no logic; each field keeps its type's default (False, 0, Nothing)
    ''' until a caller sets it.
    ''' </summary>
    Public Class parametresPositionnementTiersPayant

        Public avecVitale As Boolean
        Public index_beneficiaire As Short ' index du bénéficiaire
        Public wdref As Date
        Public wsnapmut As Recordset
        Public complementaire_indiquee As Boolean
        Public pas_de_tiers_payant_complementaire As Boolean
        Public ald As Boolean
        Public medecin_referent As Boolean
        Public mutuelleAnnulee As Boolean
        Public accidentDeTravail As Boolean

    End Class
    ''' <summary>
    ''' Field holder whose initialisers give the neutral case: all flags False, no recordset and
    ''' etat_accident at pas_d_accident.
    ''' </summary>
    Public Class parametresDegradeStructure
        Public conventionMedecinReferent As Boolean
        Public etat_accident As structures_publiques_cartevitale.etatAccident = structures_publiques_cartevitale.etatAccident.pas_d_accident
        Public useDifferencesGenerales As Boolean
        Public useDifferencesMutuelle As Boolean
        Public droits_mutuelle As DAO.Recordset = Nothing
        Public tpAmo As Boolean = False
        Public tpAmc As Boolean = False
        Public AME As Boolean = False
        Public DRE As Boolean = False
        Public TLA As Boolean = False
        Public SMG As Boolean = False
        Public dechargement_TLA_fait As Boolean = False
    End Class
    Public rsPraticien As Recordset
    Public dbOptions As Object
    Public NomCompletBaseLoinc As String
    Public g_WS As DAO.Workspace = Nothing
    Public db_Loinc As Database = Nothing

    Public teleservices_lib_dmp As Teleservice_interface_acces_dmp
    Public teleservices_dossier_patient As Teleservices_interface_dossier_patient = Nothing
    Public teleservices_librairie As Teleservices_interface = Nothing
    Public controleorigine As Control ' controle à l'origine d'un mouvement de souris (pour le retour au controle dans les controles utilisateur)

    ''' <summary>
    ''' The table is loaded on the first call only and cached in typesDoc, so later calls just scan
    ''' it. Null entries are skipped, the first matching code wins, and the match is
    ''' case-insensitive under Option Compare Text. Returns Nothing when no code matches.
    ''' </summary>
    Public Function getTypeDocFromCode(ByVal codeDoc As String) As DMPLibrary.VIHF.Role

        If typesDoc Is Nothing Then typesDoc = DMPLibrary.Tools.Tables.chargerTable("JDV_J66-TypeCode-DMP.xml")

        For m = 0 To typesDoc.Length - 1
            If typesDoc(m) IsNot Nothing Then
                If typesDoc(m).code = codeDoc Then
                    Return typesDoc(m)
                End If
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Opens a CDA document in an external viewer, either from its original path or from its
    ''' in-memory content.
    ''' </summary>
    Public Sub afficheCDABasique(ByRef cda As DMPLibrary.Tools.CDAReader.CDAFile, ByVal nomFicOri As String)

        Dim nomFic As String

        ' Without in-memory content the original file name is used as is; otherwise the content is
        ' written to temp/Fic plus an extension taken from the file type, so each call overwrites
        ' the previous temp file of that type.
        If cda.contenuFichier Is Nothing Then
            nomFic = nomFicOri
        Else
            Dim repTemp As String = cheminRessourcesApplication + "/temp/"
            nomFic = repTemp + "Fic" + DMPLibrary.ServicesDMP.XDSDocumentBaseService.getExtensionFromType(cda.typeFichier)
            StreamUtil.ExporterDataDansFichier(cda.contenuFichier, nomFic)
        End If

        ' Missing files and start failures both end in a message box rather than an exception
        ' reaching the caller.
        Try
            If Not System.IO.File.Exists(nomFic) Then
                MessageBox.Show("Impossible d'ouvrir le fichier " + nomFic)
            Else
                ' The file path itself is given as the process to start, with no arguments and no
                ' exit notification.
                Dim p As New System.Diagnostics.Process
                p.StartInfo.FileName = nomFic
                p.StartInfo.Arguments = ""
                p.EnableRaisingEvents = False
                p.Start()
            End If

        Catch ex As Exception
            MessageBox.Show("Impossible d'ouvrir le fichier " + nomFic)
        End Try
    End Sub

End Module

Public Module structures_publiques_dmp

    Public Enum etat_dmp
        NonPresent = 0
        Accessible = 1
        Archive = 2
        Supprime = 3
        Obsolete = 4
        Erreur = 5
        AEnvoyer = 6
        ANCIENNE_VERSION = 7
        suppression_en_attente = 8
        en_attente_lecture = 9
        ''' <summary>
        ''' rien shares the value 0 with NonPresent, so the two compare equal and cannot be told
        ''' apart once stored.
        ''' </summary>
        rien = 0
    End Enum

    ''' <summary>
    ''' Patient identity is kept as shared module state; nom, nomNaissance, prenom, nirPatient and
    ''' rang_gemellaire start as Nothing, the others as empty strings.
    ''' </summary>
    Public nom As String
    Public nomNaissance As String
    Public prenom As String
    Public nirPatient As String
    Public oidNirPatient As String = ""
    Public telMobile As String = ""
    Public email As String = ""
    Public adresseLigne1 As String = ""
    Public adresseLigne2 As String = ""
    Public pays As String = ""
    Public villeNaissance As String = ""
    Public codePostalNaissance As String = ""
    Public rang_gemellaire As String
    Public codeLieuDeNaissance As String = ""
    Public Const appnameiniDMP As String = "DMP"
    Public dbaseDMP As Database
End Module

Public Module StringUtil
    Public vformatel As Short
    Public SepDeci As String
    ''' <summary>
    ''' Extr treats a string starting with SepExtr as already carrying its cursor header, so this
    ''' character must not begin raw data.
    ''' </summary>
    Public SepExtr As String = " "
    ''' <summary>
    ''' Field separator Extr inserts for empty input and that the error-label helpers use to join
    ''' text and codes.
    ''' </summary>
    Public sep0 As String = "¤"
    Public Sep1 As String = " "
    Public Sep2 As String = " "
    Public Sep3 As String = " "
    Public Sep4 As String = " "
    Public Sep5 As String = " "
    Public AutreSepDeci As String


    ''' <summary>
    ''' Rebuilds the string character by character, mapping each character code through convc.
    ''' </summary>
    Public Function ucasejc(ByRef entree As String) As String
        Dim i As Integer
        Dim sortie As String
        Dim ln As Integer
        sortie = ""
        ln = Len(entree)
        For i = 1 To ln
            sortie = sortie + Chr(convc(Asc(Mid(entree, i, 1))))
        Next
        ucasejc = sortie
    End Function
    ''' <summary>
    ''' Removes only ordinary spaces; tabs and other whitespace are kept.
    ''' </summary>
    Public Function delspace(ByVal memotext As String) As String
        Dim sortie, cara As String

        sortie = ""
        cara = ""
        Dim i As Integer
        For i = 1 To Len(memotext) + 1
            cara = Mid(memotext, i, 1)
            If cara = " " Then Continue For
            sortie = sortie + Mid(memotext, i, 1)
        Next
        delspace = sortie
    End Function

    ''' <summary>
    ''' When vformatel is 0 the input comes back untouched. Otherwise spaces are stripped and digits
    ''' are grouped by total length, e.g. 0123456789 gives 01 23 45 67 89, and a 12-character value
    ''' starting with + such as +33612345678 gives +33 6 12 34 56 78.
    ''' </summary>
    Public Function formatel(ByVal vtel As String) As String

        If vformatel <> 0 Then

            Dim tel As String

            tel = delspace(Trim(vtel))

            Select Case Len(Trim(tel))
                Case 8
                    vtel = tel.Substring(0, 2) + " " + tel.Substring(2, 2) + " " + tel.Substring(4, 2) + " " + tel.Substring(6, 2)
                Case 10
                    vtel = tel.Substring(0, 2) + " " + tel.Substring(2, 2) + " " + tel.Substring(4, 2) + " " + tel.Substring(6, 2) + " " + tel.Substring(8, 2)
                Case 11
                    vtel = tel.Substring(0, 2) + " " + tel.Substring(2, 1) + " " + tel.Substring(3, 2) + " " + tel.Substring(5, 2) + " " + tel.Substring(7, 2) + " " + tel.Substring(9, 2)
                Case 12
                    If Left(tel, 1) = "+" Then
                        vtel = tel.Substring(0, 3) + " " + tel.Substring(3, 1) + " " + tel.Substring(4, 2) + " " + tel.Substring(6, 2) + " " + tel.Substring(8, 2) + " " + tel.Substring(10, 2)
                    Else
                        vtel = tel.Substring(0, 2) + " " + tel.Substring(2, 2) + " " + tel.Substring(4, 2) + " " + tel.Substring(6, 2) + " " + tel.Substring(8, 2) + " " + tel.Substring(10, 2)
                    End If
                Case 13
                    vtel = tel.Substring(0, 2) + " " + tel.Substring(2, 2) + " " + tel.Substring(4, 3) + " " + tel.Substring(7, 2) + " " + tel.Substring(9, 3) + " " + tel.Substring(11, 2)
                Case 14
                    vtel = tel.Substring(0, 2) + " " + tel.Substring(2, 2) + " " + tel.Substring(4, 4) + " " + tel.Substring(8, 2) + " " + tel.Substring(10, 2) + " " + tel.Substring(12, 2)
                Case 15
                    vtel = tel.Substring(0, 2) + " " + tel.Substring(2, 2) + " " + tel.Substring(4, 5) + " " + tel.Substring(9, 2) + " " + tel.Substring(11, 2) + " " + tel.Substring(13, 2)
                Case 16
                    vtel = tel.Substring(0, 2) + " " + tel.Substring(2, 2) + " " + tel.Substring(4, 6) + " " + tel.Substring(10, 2) + " " + tel.Substring(12, 2) + " " + tel.Substring(14, 2)
                Case 17
                    vtel = tel.Substring(0, 2) + " " + tel.Substring(2, 2) + " " + tel.Substring(4, 7) + " " + tel.Substring(11, 2) + " " + tel.Substring(13, 2) + " " + tel.Substring(15, 2)
                Case 18
                    vtel = tel.Substring(0, 2) + " " + tel.Substring(2, 2) + " " + tel.Substring(4, 8) + " " + tel.Substring(12, 2) + " " + tel.Substring(14, 2) + " " + tel.Substring(16, 2)
                ' For unhandled lengths the routine beeps and returns the original input, spaces
                ' included.
                Case Else
                    Beep()
            End Select

        End If

        Return vtel

    End Function


    ''' <summary>
    ''' Works on ANSI codes from Asc, so it depends on the current code page. Codes up to 191 pass
    ''' through; accented letters map to their base letter by range, e.g. é (233) falls in 232 to
    ''' 235 and becomes e.
    ''' </summary>
    Public Function EffaceAccent(ByVal s As String) As String
        Dim i, asci As Short
        EffaceAccent = ""
        For i = 1 To Len(s)
            asci = Asc(Mid(s, i, 1))
            If asci > 191 Then
                Select Case asci
                    Case 192 To 198
                        asci = Asc("A")
                    Case 224 To 230
                        asci = Asc("a")
                    Case 199
                        asci = Asc("C")
                    Case 231
                        asci = Asc("c")
                    Case 200 To 203
                        asci = Asc("E")
                    Case 232 To 235
                        asci = Asc("e")
                    Case 204 To 207
                        asci = Asc("I")
                    Case 236 To 239
                        asci = Asc("i")
                    Case 208
                        asci = Asc("D")
                    Case 240
                        asci = Asc("d")
                    Case 209
                        asci = Asc("N")
                    Case 241
                        asci = Asc("n")
                    Case 210 To 214, 216
                        asci = Asc("O")
                    Case 242 To 246, 248
                        asci = Asc("o")
                    Case 217 To 220
                        asci = Asc("U")
                    Case 249 To 252
                        asci = Asc("u")
                    Case 221
                        asci = Asc("Y")
                    Case 253, 255
                        asci = Asc("y")
                    Case 223
                        asci = Asc("B")
                    Case Else
                        asci = 20
                End Select
            End If
            EffaceAccent = EffaceAccent + Chr(asci)
        Next
    End Function

    ''' <summary>
    ''' Reads the next field through Extr; only vrai, true (either case) or -1 give True, anything
    ''' else, including an empty field, gives False.
    ''' </summary>
    Public Function ExtrBool(ByRef s As String, Optional ByRef NbChaineSautee As Short = 0) As Boolean
        Dim resExtrBool As String
        resExtrBool = Trim(Extr(s, NbChaineSautee))
        If resExtrBool.ToLower = "vrai" Or resExtrBool.ToLower = "true" Or resExtrBool = "-1" Then
            Return True
        Else
            Return False
        End If
    End Function
    '
    Public Function ExtrNum(ByRef s As String, Optional ByRef NbChaineSautee As Short = 0) As Object
        Dim resExtr As String
        resExtr = Extr(s, NbChaineSautee)
        ExtrNum = 0
        On Error Resume Next
        If resExtr <> "" Then
            If IsNumeric(resExtr) Then
                ExtrNum = CDbl(resExtr)
            End If
        End If
    End Function
    ''' <summary>
    ''' On first use the string gets a header: SepExtr, a five-digit cursor and, at position 7, the
    ''' separator found there. For ¤a¤b¤ this gives " 00007¤a¤b¤"; calls return a, then b (cursor 9,
    ''' then 11), then an empty string once the cursor reaches the end. s is rewritten on every
    ''' call, so callers must pass the same variable each time.
    ''' </summary>
    Public Function Extr(ByRef s As String, Optional ByRef NbChaineSautee As Short = 0) As String
        Dim Curseur, CurseurS As Integer
        Dim i As Short
        Dim res As String
        If Left(s, 1) <> SepExtr Then
            ' Empty input becomes two separators, so the first read returns an empty field rather
            ' than failing.
            If Len(s) = 0 Then s = sep0 + sep0
            s = SepExtr + "00007" + s
        End If
        ' Skipping fields reuses Extr itself, advancing the cursor stored in s before the wanted
        ' field is read.
        For i = 1 To NbChaineSautee
            res = Extr(s)
        Next i
        res = Mid(s, 7, 1)
        Curseur = Val(Mid(s, 2, 5))
        If Curseur < Len(s) Then
            CurseurS = InStr(Curseur + 1, s, res, CompareMethod.Text)
            ' With no closing separator, one is appended so the last field reads up to the end of
            ' the string.
            If CurseurS = 0 Then
                s = s & res
                CurseurS = Len(s)
            End If
            Extr = Mid(s, Curseur + 1, CurseurS - Curseur - 1)
            Curseur = CurseurS
        Else
            Extr = ""
        End If
        s = SepExtr & Curseur.ToString("0000#") & Mid(s, 7)
    End Function

    ''' <summary>
    ''' Splits on CrLf, prefixes every line with NbBlancPourRetrait spaces and rejoins with CrLf;
    ''' with 2, "a" CrLf "b" becomes "  a" CrLf "  b". Text with no CrLf is one indented line.
    ''' </summary>
    Public Function MiseEnFormeChaine(ByVal Chaine As String, ByRef NbBlancPourRetrait As Short) As String
        Dim Lignes() As String
        ReDim Lignes(0)
        Dim Res As String
        Dim PosCrLf As Short
        Dim i As Short
        Res = Chaine
        Do
            Lignes(UBound(Lignes)) = Res
            PosCrLf = InStr(Res, vbCrLf, CompareMethod.Text)
            If PosCrLf = 0 Then Exit Do
            Lignes(UBound(Lignes)) = Left(Res, PosCrLf - 1)
            ReDim Preserve Lignes(UBound(Lignes) + 1)
            Res = Mid(Res, PosCrLf + 2)
        Loop
        Res = ""
        For i = 0 To UBound(Lignes)
            If i > 0 Then Res = Res & vbCrLf
            Res = Res & Space(NbBlancPourRetrait) & Lignes(i)
        Next i
        Return Res
    End Function


    ''' <summary>
    ''' A label starting with sep0 is a chained label, and only its text field is returned; others
    ''' come back unchanged.
    ''' </summary>
    Public Function ExtrLibelleErreur(ByVal LibelleErreur As String) As String
        If Mid(LibelleErreur, 1, 1) = sep0 Then
            Return Extr(LibelleErreur)
        Else
            Return LibelleErreur
        End If
    End Function

    ''' <summary>
    ''' A plain label gets old code 3 and new code 3, or 0 if it is empty. A chained label keeps its
    ''' text and adds its stored old and new codes: after one call ending ¤3¤3¤, the next has old 3
    ''' and new 6, so the added message is indented by 6 spaces.
    ''' </summary>
    Public Function AjouteLibelleErreurPrecedent(ByVal LibelleErreur As String, _
    ByVal ChaineAjoute As String) As String
        Dim NvCode As Short, OldCode As Short, Ch As String, Reste As String
        Dim CodeRetourNonRenseigne As Short = 0
        Dim CodeRetour As Short = 3
        Dim Res As String
        Dim LibAAjouter As String

        ' Reste is a local copy, so the cursor header Extr adds never reaches the caller's string.
        If Mid(LibelleErreur, 1, 1) = sep0 Then
            Reste = LibelleErreur
            Ch = Extr(Reste)
            OldCode = ExtrNum(Reste)
            NvCode = ExtrNum(Reste) + OldCode
        Else
            Ch = LibelleErreur
            OldCode = CodeRetour
            If Ch <> "" Then NvCode = OldCode Else NvCode = CodeRetourNonRenseigne
        End If
        LibAAjouter = ExtrLibelleErreur(ChaineAjoute)
        Res = sep0 & Ajoute2CrLf(Ch) & MiseEnFormeChaine( _
            LibAAjouter, NvCode) & sep0 & OldCode & sep0 & NvCode & sep0
        Return Res
    End Function
    ''' <summary>
    ''' Replaces each occurrence of AutreSepDeci with SepDeci, e.g. 12.5 becomes 12,5 when these are
    ''' . and ,. The replacement cuts one character, so a one-character separator is expected.
    ''' </summary>
    Public Function VerifSepDeci(ByRef s As String) As String
        Dim Res As String
        Dim pos As Short
        Res = s
        Do
            pos = InStr(Res, AutreSepDeci, CompareMethod.Text)
            ' The loop also ends when no alternative separator is configured, which would
            ' otherwise match at every position.
            If pos = 0 Or AutreSepDeci = "" Then Exit Do
            Res = Mid(Res, 1, pos - 1) + SepDeci + Mid(Res, pos + 1)
        Loop
        Return Res
    End Function
    ''' <summary>
    ''' pos must point at an opening character; returns the text up to its matching closing
    ''' character, handling nesting by recursion, and moves pos to that closing index. For (a(b)c)
    ''' from 0 the inner call consumes (b) and the result is the whole string with pos at 6.
    ''' </summary>
    Public Function lireEntreCaracteres(ByRef texte As String, ByRef pos As Integer, ByVal carDebut As String, ByVal carFin As String) As String
        lireEntreCaracteres = ""
        Dim suivant As Integer = texte.IndexOf(carFin, pos + 1)
        Dim suivant2 As Integer = texte.IndexOf(carDebut, pos + 1)
        While suivant2 > 0 And suivant2 < suivant
            ' The recursive call moves suivant2 to the inner closing index, so the next search for
            ' carFin starts after the nested pair.
            lireEntreCaracteres = StringUtil.lireEntreCaracteres(texte, suivant2, carDebut, carFin)
            If suivant2 < 0 Then
                suivant = -1
                Exit While
            End If
            suivant = texte.IndexOf(carFin, suivant2 + 1)
            Dim suivant3 As Integer = texte.IndexOf(carDebut, suivant2 + 1)
            suivant2 = suivant3
        End While
        ' With no matching closing character the rest of the text is returned and pos becomes -1.
        If suivant < 0 Then
            lireEntreCaracteres = texte.Substring(pos)
        Else
            lireEntreCaracteres = texte.Substring(pos, 1 + suivant - pos)
        End If
        pos = suivant
    End Function


End Module
Public Module StripeUtil
    ''' <summary>
    ''' Returns an empty string unless montant is a non-empty number. Otherwise it finds or creates
    ''' the payment customer for the patient row, refreshes that customer's details and returns a
    ''' checkout link.
    ''' </summary>
    Public Function genererLien(ByRef BaseIxranix As Database, idClientCourant As Integer, ByVal montant As String, ByVal raison As String) As String

        If montant.Length = 0 Then
            Return ""
        Else
            If Not IsNumeric(montant) Then
                Return ""
            End If
        End If
        Dim secret As String = "YOUR_STRIPE_API_KEY"
        ' The key goes into the library's global configuration, so it applies to every later call
        ' in the process.
        Stripe.StripeConfiguration.ApiKey = secret
        Dim rs As Recordset
        rs = BaseIxranix.OpenRecordset("SELECT * FROM patient WHERE identifiant = " & idClientCourant)

        ' Customers are looked up by the email stored in the telsup4 field, and at most three are
        ' returned.
        Dim options = New Stripe.CustomerListOptions With {
        .Email = rs.Fields.Item("telsup4").Value
        }
        options.Limit = 3

        Dim service = New Stripe.CustomerService()
        Dim customers As Stripe.StripeList(Of Stripe.Customer) = service.List(options)
        Dim wrongPassword As Boolean = False
        Dim compteTrouve As Boolean = False
        Dim idStripe As String = ""
        ' The first listed customer with any metadata is taken; without such a customer a new one
        ' is created below.
        For Each Customer In customers
            If Customer.Metadata.Count > 0 Then
                compteTrouve = True
                Dim idCard As String = ""
                If Customer.Sources.Data.Count <> 0 Then
                    idCard = Customer.Sources.Data(0).Id
                End If
                idStripe = Customer.Id
                Exit For
            End If
        Next
        If wrongPassword Then
            teleservices_librairie.afficherPopUp("Mot de passe incorrect", PopupErreurType.Erreur, "")
            Return ""
        End If
        If compteTrouve = False Then
            Dim customer As New Stripe.CustomerCreateOptions
            ' A new customer is tagged with the patient identifier as description and the same
            ' telsup4 email.
            customer.Description = idClientCourant
            customer.Email = rs.Fields.Item("telsup4").Value
            Dim customer_service = New Stripe.CustomerService
            Dim custoNew = customer_service.Create(customer)
            idStripe = custoNew.Id
            compteTrouve = True
        End If
        ' The customer is always updated: upper-case nom plus lower-case prenom, address, phone
        ' with spaces removed and French as preferred locale.
        Dim options2 = New Stripe.CustomerUpdateOptions()
        options2.Name = rs.Fields.Item("nom").Value.ToUpper & " " & rs.Fields.Item("prenom").Value.ToLower
        options2.Address = New Stripe.AddressOptions
        options2.Address.Line1 = rs.Fields.Item("adresse").Value
        options2.Address.Line2 = ""
        options2.Address.City = rs.Fields.Item("ville").Value
        options2.Address.PostalCode = rs.Fields.Item("cp").Value
        options2.Phone = rs.Fields.Item("telp").Value.Replace(" ", "")
        options2.PreferredLocales = New List(Of String)
        options2.PreferredLocales.Add("fr")


        service.Update(idStripe, options2)

        raison = raison.Replace(" ", "%20")
        ' The amount is sent in cents: 12.5 becomes 1250 after Math.Round, provided the current
        ' culture reads montant as a number.
        Dim parameters As String = "amount=" & Math.Round(montant * 100) & "&description=" & raison & "&customerId=" & idStripe

        Dim lien As String = "https://www.paiement.example/TestStripe2/TestCheckout/index.html?" & parameters
        rs.Close()
        rs = Nothing
        Return lien
    End Function

End Module
