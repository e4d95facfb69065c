' The readers of the BCB results: bcb32.dll hands each result over as one text (GetString_Bcb),
' lines separated by CRLF and fields by @, in the order of the fields of the bcb structures.
Partial Module S_BCB

    ''' <summary>
    ''' A code and label pair, filled only by S_BCB_resultattotableautypelibelleuniteprise, whose
    ''' Code is read through Val and CInt.
    ''' </summary>
    Public Structure type_typelibelleuniteprise
        Dim Code As Integer
        Dim libelle As String
    End Structure

    ''' <summary>The text of the last result, without its closing Chr(0).</summary>
    Private Function S_BCB_LireResultat() As String
        ' The length is asked first and a buffer of that many spaces is built, so GetString_Bcb is
        ' handed room for the whole pending result before it writes into it.
        Dim resultat As String = Space(bcb.GetLenString_Bcb)
        bcb.GetString_Bcb(resultat)
        ' Only one Chr(0), and only at the very end, is removed. The Len test comes first because
        ' Mid with a start of 0 raises an error on an empty text, and AndAlso stops before that
        ' call. Example: a four-character buffer "A@B" & Chr(0) comes back as "A@B".
        If Len(resultat) > 0 AndAlso Mid(resultat, Len(resultat), 1) = Chr(0) Then resultat = Mid(resultat, 1, Len(resultat) - 1)
        Return resultat
    End Function

    ''' <summary>The lines of the last result, with tp sized to one element a line. An empty result has no
    ''' lines: tp then holds one empty element and Nothing is returned.</summary>
    Private Function S_BCB_LireLignes(Of T)(ByRef tp() As T) As String()
        ' Every table reader below goes through here, and T is inferred from tp, so this one
        ' helper sizes arrays of every structure type.
        Dim resultat As String = S_BCB_LireResultat()
        ' ReDim tp(0) leaves one element with default fields (0 and Nothing), so callers never
        ' hold a Nothing array. They then return 0, the same upper bound a one-line result gives.
        If resultat = "" Then ReDim tp(0) : Return Nothing
        ' Lines are cut on CRLF only. A trailing CRLF yields a last empty line, which the readers
        ' turn into an element of zeros and empty texts. Example: "1@A" & vbCrLf & "2@B" gives two
        ' lines and tp(0 To 1).
        Dim lignes() As String = Split(resultat, vbCrLf)
        ' Without Preserve, the earlier contents of tp are dropped; each reader then fills element
        ' i from line i.
        ReDim tp(UBound(lignes))
        Return lignes
    End Function

    ''' <summary>Field i of ltp, or an empty text when the line is shorter.</summary>
    Private Function S_BCB_Champ(ByVal ltp() As String, ByVal i As Integer) As String
        ' A line with fewer @-separated fields than its structure leaves the missing ones empty
        ' instead of raising IndexOutOfRangeException, so a missing numeric field becomes 0
        ' through Val.
        If ltp Is Nothing OrElse i > UBound(ltp) Then Return ""
        Return ltp(i)
    End Function

    Public Function S_BCB_resultattostring(ByRef tp As String) As Integer
        ' The whole result is returned unsplit, CRLFs and @ included.
        tp = S_BCB_LireResultat()
        Return Len(tp)
    End Function

    ''' <summary>The two parts of a result: before and after its first @.</summary>
    Public Function S_BCB_resultattodoublestring(ByRef tp1 As String, ByRef tp2 As String) As Integer
        ' The limit of 2 keeps every later @ inside tp2. "A@B@C" gives tp1 "A", tp2 "B@C" and a
        ' return of 1; a text without @ gives tp2 "" and a return of 0.
        Dim ltp() As String = Split(S_BCB_LireResultat(), "@", 2)
        tp1 = S_BCB_Champ(ltp, 0)
        tp2 = S_BCB_Champ(ltp, 1)
        Return UBound(ltp)
    End Function

    Public Function S_BCB_resultatAccessoireProduit(ByRef tp() As bcb.Type_AccessoireProduit) As Integer
        Dim lignes() As String = S_BCB_LireLignes(tp)
        ' Nothing means the result was empty; tp already holds its one default element.
        If lignes Is Nothing Then Return 0
        For Indice As Integer = 0 To UBound(lignes)
            Dim ltp() As String = Split(lignes(Indice), "@")
            ' Val reads the leading number, stops at the first other character, uses . as decimal
            ' separator whatever the culture, and gives 0 for empty text. CInt then rounds halves
            ' to even and raises OverflowException beyond the Integer range. Example: "12x" gives
            ' 12.
            tp(Indice).CodeCIP = CInt(Val(S_BCB_Champ(ltp, 0)))
            tp(Indice).LibelleProduit = S_BCB_Champ(ltp, 1)
            tp(Indice).Codelabo = CInt(Val(S_BCB_Champ(ltp, 2)))
            tp(Indice).Libellelabo = S_BCB_Champ(ltp, 3)
        Next
        ' The return is the upper bound of tp, one less than the line count: three lines return 2.
        Return UBound(lignes)
    End Function

    ''' <summary>
    ''' Each line holds seven fields: two numbers, then five texts.
    ''' </summary>
    Public Function S_BCB_resultattotableautypeCIProfil2(ByRef tp() As bcb.Type_CIProfil2) As Integer
        Dim lignes() As String = S_BCB_LireLignes(tp)
        If lignes Is Nothing Then Return 0
        For Indice As Integer = 0 To UBound(lignes)
            Dim ltp() As String = Split(lignes(Indice), "@")
            tp(Indice).Niveau = CInt(Val(S_BCB_Champ(ltp, 0)))
            tp(Indice).Origine = CInt(Val(S_BCB_Champ(ltp, 1)))
            ' cip stays text here, unlike CodeCIP in the accessory reader, so leading zeros are
            ' kept.
            tp(Indice).cip = S_BCB_Champ(ltp, 2)
            tp(Indice).Libelle = S_BCB_Champ(ltp, 3)
            tp(Indice).Code_Mot = S_BCB_Champ(ltp, 4)
            tp(Indice).Libelle_Mot = S_BCB_Champ(ltp, 5)
            tp(Indice).Coded_In = S_BCB_Champ(ltp, 6)
        Next
        Return UBound(lignes)
    End Function

    Public Function S_BCB_resultattotableautypeCodeLibelle(ByRef tp() As bcb.Type_CodeLibelle) As Integer
        Dim lignes() As String = S_BCB_LireLignes(tp)
        If lignes Is Nothing Then Return 0
        For Indice As Integer = 0 To UBound(lignes)
            Dim ltp() As String = Split(lignes(Indice), "@")
            ' Code is not converted, so a code such as "007" keeps its zeros.
            tp(Indice).Code = S_BCB_Champ(ltp, 0)
            tp(Indice).Libelle = S_BCB_Champ(ltp, 1)
        Next
        Return UBound(lignes)
    End Function

    Public Function S_BCB_resultattotableautypeDicoPatho(ByRef tp() As bcb.Type_DicoPatho) As Integer
        Dim lignes() As String = S_BCB_LireLignes(tp)
        If lignes Is Nothing Then Return 0
        For Indice As Integer = 0 To UBound(lignes)
            Dim ltp() As String = Split(lignes(Indice), "@")
            ' Origine is read as a number here, while tBCBdonneePatient keeps its own Origine as
            ' text.
            tp(Indice).Origine = CInt(Val(S_BCB_Champ(ltp, 0)))
            tp(Indice).Code = S_BCB_Champ(ltp, 1)
            tp(Indice).Libelle = S_BCB_Champ(ltp, 2)
        Next
        Return UBound(lignes)
    End Function

    Public Function S_BCB_resultattotableautypeMot(ByRef tp() As bcb.Type_Mot) As Integer
        Dim lignes() As String = S_BCB_LireLignes(tp)
        If lignes Is Nothing Then Return 0
        For Indice As Integer = 0 To UBound(lignes)
            Dim ltp() As String = Split(lignes(Indice), "@")
            tp(Indice).Utilise = CInt(Val(S_BCB_Champ(ltp, 0)))
            tp(Indice).Code_Mot = S_BCB_Champ(ltp, 1)
            tp(Indice).Libelle_Mot = S_BCB_Champ(ltp, 2)
        Next
        Return UBound(lignes)
    End Function

    ''' <summary>
    ''' The same three-text layout as the famille and forme readers below: a code, the cip, then the
    ''' label.
    ''' </summary>
    Public Function S_BCB_resultattotableautypeclasse(ByRef tp() As bcb.Type_Classe) As Integer
        Dim lignes() As String = S_BCB_LireLignes(tp)
        If lignes Is Nothing Then Return 0
        For Indice As Integer = 0 To UBound(lignes)
            Dim ltp() As String = Split(lignes(Indice), "@")
            tp(Indice).Classe = S_BCB_Champ(ltp, 0)
            tp(Indice).cip = S_BCB_Champ(ltp, 1)
            tp(Indice).Libelle = S_BCB_Champ(ltp, 2)
        Next
        Return UBound(lignes)
    End Function

    Public Function S_BCB_resultattotableautypecontroleallergie(ByRef tp() As bcb.Type_ControleAllergie) As Integer
        Dim lignes() As String = S_BCB_LireLignes(tp)
        If lignes Is Nothing Then Return 0
        For Indice As Integer = 0 To UBound(lignes)
            Dim ltp() As String = Split(lignes(Indice), "@")
            ' The Flag comes first as a number; the other four fields stay text.
            tp(Indice).Flag = CInt(Val(S_BCB_Champ(ltp, 0)))
            tp(Indice).cip = S_BCB_Champ(ltp, 1)
            tp(Indice).Libelle = S_BCB_Champ(ltp, 2)
            tp(Indice).Code = S_BCB_Champ(ltp, 3)
            tp(Indice).Libelle_Code = S_BCB_Champ(ltp, 4)
        Next
        Return UBound(lignes)
    End Function

    Public Function S_BCB_resultattotableautypefamille(ByRef tp() As bcb.Type_Famille) As Integer
        Dim lignes() As String = S_BCB_LireLignes(tp)
        If lignes Is Nothing Then Return 0
        For Indice As Integer = 0 To UBound(lignes)
            Dim ltp() As String = Split(lignes(Indice), "@")
            tp(Indice).Famille = S_BCB_Champ(ltp, 0)
            tp(Indice).cip = S_BCB_Champ(ltp, 1)
            tp(Indice).Libelle = S_BCB_Champ(ltp, 2)
        Next
        Return UBound(lignes)
    End Function

    Public Function S_BCB_resultattotableautypeforme(ByRef tp() As bcb.Type_Forme) As Integer
        Dim lignes() As String = S_BCB_LireLignes(tp)
        If lignes Is Nothing Then Return 0
        For Indice As Integer = 0 To UBound(lignes)
            Dim ltp() As String = Split(lignes(Indice), "@")
            tp(Indice).forme = S_BCB_Champ(ltp, 0)
            tp(Indice).cip = S_BCB_Champ(ltp, 1)
            tp(Indice).Libelle = S_BCB_Champ(ltp, 2)
        Next
        Return UBound(lignes)
    End Function

    ''' <summary>
    ''' Twelve text fields per line, indices 0 to 11; a complete line has eleven @.
    ''' </summary>
    Public Function S_BCB_resultattotableautypelien(ByRef tp() As bcb.Type_Lien) As Integer
        Dim lignes() As String = S_BCB_LireLignes(tp)
        If lignes Is Nothing Then Return 0
        For Indice As Integer = 0 To UBound(lignes)
            Dim ltp() As String = Split(lignes(Indice), "@")
            tp(Indice).CodeLien = S_BCB_Champ(ltp, 0)
            tp(Indice).Source = S_BCB_Champ(ltp, 1)
            ' The date is kept as the text handed over; it is not parsed.
            tp(Indice).Date_Renamed = S_BCB_Champ(ltp, 2)
            tp(Indice).Titre = S_BCB_Champ(ltp, 3)
            tp(Indice).Extension = S_BCB_Champ(ltp, 4)
            tp(Indice).T1 = S_BCB_Champ(ltp, 5)
            tp(Indice).T2 = S_BCB_Champ(ltp, 6)
            tp(Indice).T3 = S_BCB_Champ(ltp, 7)
            tp(Indice).T4 = S_BCB_Champ(ltp, 8)
            tp(Indice).T5 = S_BCB_Champ(ltp, 9)
            tp(Indice).T6 = S_BCB_Champ(ltp, 10)
            tp(Indice).T7 = S_BCB_Champ(ltp, 11)
        Next
        Return UBound(lignes)
    End Function

    Public Function S_BCB_resultattotableautypetableau(ByRef tp() As bcb.Type_Tableau) As Integer
        Dim lignes() As String = S_BCB_LireLignes(tp)
        If lignes Is Nothing Then Return 0
        For Indice As Integer = 0 To UBound(lignes)
            Dim ltp() As String = Split(lignes(Indice), "@")
            ' Unlike Type_CodeLibelle, the code of this table is converted to an Integer.
            tp(Indice).Code = CInt(Val(S_BCB_Champ(ltp, 0)))
            tp(Indice).Libelle = S_BCB_Champ(ltp, 1)
        Next
        Return UBound(lignes)
    End Function

    Public Function S_BCB_resultattotableautypelibelleuniteprise(ByRef tp() As type_typelibelleuniteprise) As Integer
        Dim lignes() As String = S_BCB_LireLignes(tp)
        If lignes Is Nothing Then Return 0
        For Indice As Integer = 0 To UBound(lignes)
            Dim ltp() As String = Split(lignes(Indice), "@")
            tp(Indice).Code = CInt(Val(S_BCB_Champ(ltp, 0)))
            tp(Indice).libelle = S_BCB_Champ(ltp, 1)
        Next
        Return UBound(lignes)
    End Function

    ''' <summary>
    ''' The single-record readers split on @ only, so the whole result is one record and any CRLF
    ''' stays inside a field. UBound counts separators: six fields return 5, and a shorter result
    ''' returns its smaller count with the rest left empty.
    ''' </summary>
    Public Function S_BCB_resultattoTypeReferenceLPP(ByRef tp As bcb.Type_ReferenceLPP) As Integer
        Dim ltp() As String = Split(S_BCB_LireResultat(), "@")

        tp.CodeLPP = S_BCB_Champ(ltp, 0)
        tp.LibelleLPP = S_BCB_Champ(ltp, 1)
        tp.DateFin = S_BCB_Champ(ltp, 2)
        tp.AgeMaxi = S_BCB_Champ(ltp, 3)
        tp.TypePrestationFournie = S_BCB_Champ(ltp, 4)
        tp.IndicationMedicale = S_BCB_Champ(ltp, 5)
        Return UBound(ltp)
    End Function

    Public Function S_BCB_resultattotypeDCI(ByRef tp As bcb.Type_DCI) As Integer
        Dim ltp() As String = Split(S_BCB_LireResultat(), "@")

        tp.CodeForme = S_BCB_Champ(ltp, 0)
        tp.LibelleForme = S_BCB_Champ(ltp, 1)
        tp.CodeClasse = S_BCB_Champ(ltp, 2)
        tp.LibelleCLasse = S_BCB_Champ(ltp, 3)
        ' All five fields stay text, Dosage included.
        tp.Dosage = S_BCB_Champ(ltp, 4)
        Return UBound(ltp)
    End Function

    Public Function S_BCB_resultattotypeeconomique(ByRef tp As bcb.Type_Economique) As Integer
        Dim ltp() As String = Split(S_BCB_LireResultat(), "@")

        ' Example: "5.5" gives 5.5, while "5,5" gives 5 because Val stops at the comma.
        tp.Taux_TVA = CSng(Val(S_BCB_Champ(ltp, 0)))
        tp.Taux_SS = CSng(Val(S_BCB_Champ(ltp, 1)))
        tp.Laboratoire = S_BCB_Champ(ltp, 2)
        ' The prices are kept as the text handed over, not converted.
        tp.Prix_Vente = S_BCB_Champ(ltp, 3)
        tp.Prix_AchatHT = S_BCB_Champ(ltp, 4)
        tp.Prix_RemboursementSS = S_BCB_Champ(ltp, 5)
        tp.Liste = S_BCB_Champ(ltp, 6)
        tp.Tips = S_BCB_Champ(ltp, 7)
        tp.Libelle_Acte = S_BCB_Champ(ltp, 8)
        tp.Norme_B1 = S_BCB_Champ(ltp, 9)
        tp.Norme_B2 = S_BCB_Champ(ltp, 10)
        Return UBound(ltp)
    End Function

    Public Function S_BCB_resultattotypeidentifiant(ByRef tp As bcb.Type_Identifiant) As Integer
        Dim ltp() As String = Split(S_BCB_LireResultat(), "@")

        tp.Libelle = S_BCB_Champ(ltp, 0)
        tp.UnitePresentation = S_BCB_Champ(ltp, 1)
        tp.UnitePrise1 = S_BCB_Champ(ltp, 2)
        tp.UnitePrise2 = S_BCB_Champ(ltp, 3)
        Return UBound(ltp)
    End Function

    Public Function S_BCB_resultattotypeposodec(ByRef tp As bcb.Type_PosoDec) As Integer
        Dim ltp() As String = Split(S_BCB_LireResultat(), "@")

        ' Seventeen fields, indices 0 to 16: ten Singles, two Integers, five texts. A complete
        ' result returns 16.
        tp.Qte1UP1 = CSng(Val(S_BCB_Champ(ltp, 0)))
        tp.Qte2UP1 = CSng(Val(S_BCB_Champ(ltp, 1)))
        tp.MaxUP1 = CSng(Val(S_BCB_Champ(ltp, 2)))
        tp.Qte1UP2 = CSng(Val(S_BCB_Champ(ltp, 3)))
        tp.Qte2UP2 = CSng(Val(S_BCB_Champ(ltp, 4)))
        tp.MaxUP2 = CSng(Val(S_BCB_Champ(ltp, 5)))
        tp.UtilUP1 = CSng(Val(S_BCB_Champ(ltp, 6)))
        tp.UtilUP2 = CSng(Val(S_BCB_Champ(ltp, 7)))
        tp.NbUP1 = CSng(Val(S_BCB_Champ(ltp, 8)))
        tp.NbUP2 = CSng(Val(S_BCB_Champ(ltp, 9)))
        tp.Code_UP1 = CInt(Val(S_BCB_Champ(ltp, 10)))
        tp.Code_UP2 = CInt(Val(S_BCB_Champ(ltp, 11)))
        tp.PosologieUP1 = S_BCB_Champ(ltp, 12)
        tp.PosologieUP2 = S_BCB_Champ(ltp, 13)
        tp.Commentaire = S_BCB_Champ(ltp, 14)
        tp.Nombre_UnitesUP1 = S_BCB_Champ(ltp, 15)
        tp.Nombre_UnitesUP2 = S_BCB_Champ(ltp, 16)
        Return UBound(ltp)
    End Function

    ''' <summary>
    ''' This overload is chosen by the structure type and fills the four texts of a
    ''' Type_Identifiant2.
    ''' </summary>
    Public Function S_BCB_resultattotypeposodec(ByRef tp As bcb.Type_Identifiant2) As Integer
        Dim ltp() As String = Split(S_BCB_LireResultat(), "@")

        tp.LibelleAbrege = S_BCB_Champ(ltp, 0)
        tp.Dosage = S_BCB_Champ(ltp, 1)
        tp.forme = S_BCB_Champ(ltp, 2)
        tp.Conditionnement = S_BCB_Champ(ltp, 3)
        Return UBound(ltp)
    End Function

    Public Function S_BCB_resultattotypeposologie(ByRef tp As bcb.Type_Posologie) As Integer
        Dim ltp() As String = Split(S_BCB_LireResultat(), "@")

        ' Twenty-five fields, indices 0 to 24, in the same order that S_BCB_typeposologietostring
        ' writes them, so a posology written and read back keeps each field at its position.
        tp.Quantite1 = CSng(Val(S_BCB_Champ(ltp, 0)))
        tp.Quantite2 = CSng(Val(S_BCB_Champ(ltp, 1)))
        tp.Code_Unite_De_Prise = CInt(Val(S_BCB_Champ(ltp, 2)))
        tp.Code_Unite_De_Prise2 = CInt(Val(S_BCB_Champ(ltp, 3)))
        tp.P_Kg = CSng(Val(S_BCB_Champ(ltp, 4)))
        tp.Adequation_UP1_UP2 = CInt(Val(S_BCB_Champ(ltp, 5)))
        tp.Combien1 = CInt(Val(S_BCB_Champ(ltp, 6)))
        tp.Combien2 = CInt(Val(S_BCB_Champ(ltp, 7)))
        tp.tous_les = CInt(Val(S_BCB_Champ(ltp, 8)))
        tp.Code_Duree1 = CInt(Val(S_BCB_Champ(ltp, 9)))
        tp.Code_Moment = CInt(Val(S_BCB_Champ(ltp, 10)))
        tp.Pendant1 = CInt(Val(S_BCB_Champ(ltp, 11)))
        tp.Pendant2 = CInt(Val(S_BCB_Champ(ltp, 12)))
        tp.Code_Duree2 = CInt(Val(S_BCB_Champ(ltp, 13)))
        tp.Maximum = CSng(Val(S_BCB_Champ(ltp, 14)))
        tp.Maximum_Pds = CInt(Val(S_BCB_Champ(ltp, 15)))
        tp.Code_Duree3 = CInt(Val(S_BCB_Champ(ltp, 16)))
        tp.Code_Prise1 = CInt(Val(S_BCB_Champ(ltp, 17)))
        tp.Code_Prise2 = CInt(Val(S_BCB_Champ(ltp, 18)))
        tp.Nombre_Unites = CInt(Val(S_BCB_Champ(ltp, 19)))
        tp.Code_Posologie = S_BCB_Champ(ltp, 20)
        tp.Code_CIP = S_BCB_Champ(ltp, 21)
        tp.Terrain = S_BCB_Champ(ltp, 22)
        tp.Code_Par = S_BCB_Champ(ltp, 23)
        tp.Commentaire = S_BCB_Champ(ltp, 24)
        Return UBound(ltp)
    End Function

    Public Function S_BCB_resultattotypestatut2(ByRef tp As bcb.Type_Statut2) As Integer
        Dim ltp() As String = Split(S_BCB_LireResultat(), "@")

        ' Nine numbers, then thirteen texts, 22 fields in all; a complete result returns 21.
        tp.ForfaitSupplementaire = CInt(Val(S_BCB_Champ(ltp, 0)))
        tp.AgrementCollectivite = CInt(Val(S_BCB_Champ(ltp, 1)))
        tp.MedicamentException = CInt(Val(S_BCB_Champ(ltp, 2)))
        tp.CodeStatut = CInt(Val(S_BCB_Champ(ltp, 3)))
        tp.CodePrescRestreinte1 = CInt(Val(S_BCB_Champ(ltp, 4)))
        tp.CodePrescRestreinte2 = CInt(Val(S_BCB_Champ(ltp, 5)))
        tp.CodePrescRestreinte3 = CInt(Val(S_BCB_Champ(ltp, 6)))
        tp.CodePrescRestreinte4 = CInt(Val(S_BCB_Champ(ltp, 7)))
        tp.CodePrescRestreinte5 = CInt(Val(S_BCB_Champ(ltp, 8)))
        tp.LibelleStatut = S_BCB_Champ(ltp, 9)
        tp.LibellePresc1 = S_BCB_Champ(ltp, 10)
        tp.LibellePresc2 = S_BCB_Champ(ltp, 11)
        tp.LibellePresc3 = S_BCB_Champ(ltp, 12)
        tp.LibellePresc4 = S_BCB_Champ(ltp, 13)
        tp.LibellePresc5 = S_BCB_Champ(ltp, 14)
        tp.Decret1 = S_BCB_Champ(ltp, 15)
        tp.Decret2 = S_BCB_Champ(ltp, 16)
        tp.Decret3 = S_BCB_Champ(ltp, 17)
        tp.Decret4 = S_BCB_Champ(ltp, 18)
        tp.Decret5 = S_BCB_Champ(ltp, 19)
        tp.NumeroAMM = S_BCB_Champ(ltp, 20)
        tp.DateAMM = S_BCB_Champ(ltp, 21)
        Return UBound(ltp)
    End Function

    Public Function S_BCB_resultattotypeversion(ByRef tp As bcb.Type_Version) As Integer
        Dim ltp() As String = Split(S_BCB_LireResultat(), "@")

        tp.Creation = S_BCB_Champ(ltp, 0)
        tp.MiseAJour = S_BCB_Champ(ltp, 1)
        Return UBound(ltp)
    End Function

    Public Function S_BCB_resultattotypestatut(ByRef tp As bcb.Type_Statut) As Integer
        Return S_BCB_resultattotableautypestatut(tp)
    End Function

    ''' <summary>Hands a posology to the BCB library, its fields joined with @ in structure order.</summary>
    Public Function S_BCB_typeposologietostring(ByRef tp As bcb.Type_Posologie) As Integer
        ' This order must stay aligned with the indices read by S_BCB_resultattotypeposologie.
        ' CStr formats the numbers with the current culture's decimal separator. A text field that
        ' contains @ adds a separator, which shifts every later field by one when the text is
        ' split.
        Dim champs() As String = {CStr(tp.Quantite1), CStr(tp.Quantite2), CStr(tp.Code_Unite_De_Prise), CStr(tp.Code_Unite_De_Prise2), CStr(tp.P_Kg), CStr(tp.Adequation_UP1_UP2), CStr(tp.Combien1), CStr(tp.Combien2), CStr(tp.tous_les), CStr(tp.Code_Duree1), CStr(tp.Code_Moment), CStr(tp.Pendant1), CStr(tp.Pendant2), CStr(tp.Code_Duree2), CStr(tp.Maximum), CStr(tp.Maximum_Pds), CStr(tp.Code_Duree3), CStr(tp.Code_Prise1), CStr(tp.Code_Prise2), CStr(tp.Nombre_Unites), tp.Code_Posologie, tp.Code_CIP, tp.Terrain, tp.Code_Par, tp.Commentaire}
        ' Join puts 24 @ between the 25 values; the function returns whatever SetString_Bcb gives
        ' back.
        Return bcb.SetString_Bcb(Join(champs, "@"))
    End Function

End Module
