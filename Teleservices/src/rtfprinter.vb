Option Compare Text

Imports System.Text
Imports System.IO

''' <summary>
''' One instance holds all the mutable cursor, table and header/footer state of a single rendering,
''' which is why getInfosRtf creates throwaway instances just to reuse getFontModification without
''' disturbing a real print.
''' </summary>
Public Class RtfPrinter
    ''' <summary>
    ''' Shared scratch list used only by supprimerBalisesRedondantesLoc; because it is Shared,
    ''' concurrent callers on different threads would overwrite each other's entries.
    ''' </summary>
    Public Shared listeBalises As New List(Of String)
    ''' <summary>
    ''' Letter table indexed by the letter's offset from 'a' or 'A' (26 entries, a to z); a space
    ''' entry means that letter has no substitute and comes out as a space.
    ''' </summary>
    Public Shared lowerscriptChr() As Char = "ₐ   ₑ  ₕᵢⱼₖₗₘₙₒₚ ᵣₛₜᵤᵥ ₓ  ".ToCharArray
    ''' <summary>
    ''' Digit table: entries 0 to 9 are looked up by toLowerscript as character code minus 48;
    ''' LowerscriptToNormal maps any entry j back to Chr(48 + j).
    ''' </summary>
    Public Shared lowerscriptNbr() As Char = "₀₁₂₃₄₅₆₇₈₉₊₋₌₍₎".ToCharArray
    ''' <summary>
    ''' Same 26-entry layout as lowerscriptChr, used by toSuperscript and SuperscriptToNormal.
    ''' </summary>
    Public Shared superscriptChr() As Char = "ᵃᵇᶜᵈᵉᶠᵍʰⁱʲᵏˡᵐⁿᵒᵖ ʳˢᵗᵘᵛʷˣʸᶻ".ToCharArray
    Public Shared superscriptNbr() As Char = "⁰¹²³⁴⁵⁶⁷⁸⁹⁺⁻⁼⁽⁾".ToCharArray

    ''' <summary>
    ''' Cell text alignment set by the \clvertal* and \cltxtbrl control words; the two Vertical
    ''' values make imprimerTexte draw with a vertical string format and stop sautDeLigne and
    ''' imprRTF from applying indentation.
    ''' </summary>
    Public Enum TextAlign
        Top
        Center
        Bottom
        VerticalLeft
        VerticalRight
    End Enum
    Public Enum HorizontalAlignement
        Left
        Center
        Right
    End Enum
    ''' <summary>
    ''' Result of getInfosRtf: everything read from the RTF header plus the split point between
    ''' header and body text.
    ''' </summary>
    Public Structure structureRtf
        ''' <summary>
        ''' Stylesheet entries keyed by their \s number; the first entry for a number wins when
        ''' duplicates occur.
        ''' </summary>
        Public styles As Dictionary(Of Integer, StylesheetSettings)
        Public polices As Dictionary(Of Integer, String)
        ''' <summary>
        ''' Raw font-table entry text for each \f number, from the entry's opening backslash up to
        ''' but not including the ";}" that ends it.
        ''' </summary>
        Public policesTotal As Dictionary(Of Integer, String)
        ''' <summary>
        ''' Index in the source where the body starts; it always sits on a backslash so the body
        ''' begins with a control word.
        ''' </summary>
        Public posFinEntete As Integer
        ''' <summary>
        ''' Two characters past the end of the font table or stylesheet, whichever ends later;
        ''' initialiserImpressionRTF replays the header control words from here up to posFinEntete.
        ''' </summary>
        Public posFinPolices As Integer
        ''' <summary>
        ''' Everything before posFinEntete, i.e. the whole header including the opening brace.
        ''' </summary>
        Public texteEnteteRTF As String
        ''' <summary>
        ''' Body text from posFinEntete up to, but not including, the last closing brace of the
        ''' document.
        ''' </summary>
        Public texteRtf As String
        ''' <summary>
        ''' Font number from \deff, or -1 when the header has no \deff.
        ''' </summary>
        Public defaultFont As Integer
        Public defaultStyle As StylesheetSettings
        '------------------------------------------
        Public marges As RectangleF
    End Structure
    ''' <summary>
    ''' Start and length of an embedded picture group, used as the value type of the picture
    ''' dictionary in reduireImages.
    ''' </summary>
    Public Structure posImage
        Public debut As Integer
        Public longueur As Integer
    End Structure
    ''' <summary>
    ''' Complete mutable state of one rendering. It is a Structure, so it is only ever changed
    ''' through the optionsImpressionRTFActuelles field, never through a copy.
    ''' </summary>
    Public Structure optionsImpressionRTF
        ''' <summary>
        ''' Remaining unconsumed body text; imprRTF cuts it down from the front as it goes, and the
        ''' page-break code writes the unprinted remainder back into it.
        ''' </summary>
        Public texteEntete As String
        ''' <summary>
        ''' Line table: h(0) is the index of the current slot and h(1) onward are the Y positions in
        ''' twips of successive lines, appended by inc_h while measuring and read back one per line
        ''' while drawing.
        ''' </summary>
        Public h() As Integer
        ''' <summary>
        ''' Slot index in h just after the header's lines; the header measured on the first page is
        ''' copied from h(1) up to this index onto later pages.
        ''' </summary>
        Public indexHHeader As Integer
        ''' <summary>
        ''' Slot index in h of the footer's last measured line; the footer's slots sit between
        ''' indexHHeader and this value.
        ''' </summary>
        Public indexHFooter As Integer
        ''' <summary>
        ''' Same layout as h: longueurPr(0) is a cursor, later slots hold measured run widths that
        ''' imprimerTexte reads back for justification.
        ''' </summary>
        Public longueurPr() As Integer
        Public styllRTF As styleRTF 'Contient tous les paramètres du texte à imprimer
        Public stylePourEdition As styleRTF
        Public charSettingsPourEdition As charactersSettings
        ''' <summary>
        ''' Stack of styles, one per open brace group; the top entry is the current style and is
        ''' popped on '}'.
        ''' </summary>
        Public listeStyllRTF As List(Of styleRTF)

        Public charSettings As charactersSettings
        Public listePolicesRtf As Dictionary(Of Integer, String)
        Public styles As Dictionary(Of Integer, StylesheetSettings)

        ''' <summary>
        ''' Y offset in twips of the current page's top within the continuous measured layout;
        ''' subtracting it from printerY gives the on-page position, and it stays 0 on the first
        ''' page.
        ''' </summary>
        Public decalagePageY As Single
        Public defaultFont As Integer
        Public defaultStyle As StylesheetSettings
        Public defaultTableau As infosTableau
        Public defaultFontFt As Font
        ''' <summary>
        ''' Text collected under \qc until a \par or \cell flushes it as one centred line.
        ''' </summary>
        Public texteCentre As String

        Public footerStr As String
        Public headerStr As String
    End Structure
    ''' <summary>
    ''' Character formatting for one brace group; imprRTF clones it whenever a '{' opens so that
    ''' changes inside the group are dropped at the matching '}'.
    ''' </summary>
    Public Class styleRTF
        Public indexFontActuelle As Integer
        Public nomPolice As String
        ''' <summary>
        ''' Width in twips of the part of a measured string that does not grow with its length,
        ''' computed as twice width("a") minus width("aa"); for example 200 and 330 give 70. Used to
        ''' correct measured run widths.
        ''' </summary>
        Public tailleCaracterePolice As Single
        ''' <summary>
        ''' Font size in half-points as read from \fs; it is divided by 2 when the Font is built, so
        ''' \fs24 gives a 12-point font.
        ''' </summary>
        Public taillePolice As Single
        Public fontFamily As Integer
        Public fontWidth As Integer
        Public fontUnder As Boolean
        Public fontItalic As Boolean
        Public fontBold As Boolean
        Public fontStrike As Boolean
        Public fontShadow As Boolean
        Public fontStl As System.Drawing.FontStyle
        Public fontColor As Color = Color.Black
        Public fontColorTmp As Boolean = True
        Public superScript As Boolean = False
        Public lowerScript As Boolean = False
        ''' <summary>
        ''' Value of \sl in twips; with estMultiplePolice set it is read as 240ths of the font's
        ''' line height instead.
        ''' </summary>
        Public tailleInterligne As Integer = 0
        ''' <summary>
        ''' True after \slmult1, switching tailleInterligne to the multiple-of-line-height meaning.
        ''' </summary>
        Public estMultiplePolice As Boolean = False
        ''' <summary>
        ''' Space after the paragraph from \sa, added to the line height at each \par break;
        ''' tailleInterParagrapheBas holds \sb.
        ''' </summary>
        Public tailleInterParagraphe As Integer = 0
        Public tailleInterParagrapheBas As Integer = 0

        ''' <summary>
        ''' Tab stop positions in twips from \tx, in the order they appear; the \tab handling picks
        ''' the first stop to the right of the cursor.
        ''' </summary>
        Public posTabulation As List(Of Integer) = New List(Of Integer)
    End Class
    ''' <summary>
    ''' Paragraph-level settings that survive across brace groups because they are not stacked with
    ''' styleRTF.
    ''' </summary>
    Public Class charactersSettings
        ''' <summary>
        ''' Character offset from the front of the remaining text to the end of the group that holds
        ''' an image; imprRTF skips to it after drawing the picture, and 0 means skip to the first
        ''' '}' instead.
        ''' </summary>
        Public sautApresImage As Integer = 0
        Public afficheImage As Boolean = False
        Public justifyFont As Boolean
        Public centerFont As Boolean
        ''' <summary>
        ''' Pending horizontal shift in twips, applied to printerX before the next text run and then
        ''' cleared; \fi and \li set it, sautDeLigne resets it.
        ''' </summary>
        Public modifierPositionX As Long
        Public modifierPositionX_Fi As Long
        Public modifierPositionX_Li As Long
        Public modifierPositionX_Ri As Long
    End Class
    Public Class StylesheetSettings
        Public style As styleRTF
        Public charSettings As charactersSettings
    End Class
    ''' <summary>
    ''' Border words collected since the last plain control word; imprRTF draws a horizontal rule
    ''' for it once a control word without border information follows.
    ''' </summary>
    Public Class infoBordure
        Public bordureDeCellule As Boolean = False
        Public bordureDeTableau As Boolean = False
        Public bordureDeCaracteres As Boolean = False
        Public epaisseurTwips As Integer
        Public espacementTwips As Integer
    End Class
    ''' <summary>
    ''' Layout of one table nesting level; tabInfosList keeps one entry per open level, with entry 0
    ''' the outermost table.
    ''' </summary>
    Public Class infosTableau
        ''' <summary>
        ''' Nesting level matched against the \itap value when deciding which entry a nested row
        ''' belongs to.
        ''' </summary>
        Public indexImbricationTableau As Short = 1
        Public maxHeightRowTableau As Integer = 0
        ''' <summary>
        ''' Cumulative right edges of the cells in twips, measured from the table's left edge: each
        ''' \cellx value plus the padding of every column up to it, scaled by the surface's width
        ''' factor.
        ''' </summary>
        Public taillesColonnesTableau() As Integer
        Public alignementHorizontalTableau As HorizontalAlignement = HorizontalAlignement.Left
        Public alignementVerticalTableau As TextAlign = TextAlign.Top
        Public ligneActuelleTableau As Integer = 0
        Public colonneActuelleTableau As Integer = 0
        ''' <summary>
        ''' Count of \cellx values read so far in the current row; it indexes taillesColonnesTableau
        ''' while widths are being filled.
        ''' </summary>
        Public colonneActuelleTableauPosX As Integer = 0
        Public posXTableau As Integer = 0
        Public posYTableau As Integer = 0
        Public margeGaucheTableau As Integer = 0
        Public margeDroiteTableau As Integer = 0
        Public hauteurMinimaleLigneTableau As Integer = 0
        ''' <summary>
        ''' Left X of the current cell; sautDeLigne returns here after a line break inside a cell.
        ''' </summary>
        Public xCellTableau As Integer = 0
        ''' <summary>
        ''' Top Y of the current row; each \cell resets printerY to it so the next cell starts level
        ''' with the first.
        ''' </summary>
        Public yRowTableau As Integer = 0
        ''' <summary>
        ''' False once a right-aligned position word moves the table; at the end of the table the
        ''' text cursor is then restored to where it was before the table instead of continuing
        ''' below it.
        ''' </summary>
        Public tableauAligneSurTexte As Boolean = True
        ''' <summary>
        ''' Set by the \nestend marker so that the next \trowd at a nested level closes this level
        ''' and returns to the parent cell.
        ''' </summary>
        Public termineImbrication As Boolean = False
        ''' <summary>
        ''' True when a row gave no \cellx widths; PrintTextMultiLignes then lets text go up to the
        ''' page's right margin instead of a column edge.
        ''' </summary>
        Public tableauSansTaille As Boolean = False
    End Class
    ''' <summary>
    ''' Walks the header of a full RTF string in a fixed order: default font, font table,
    ''' stylesheet, colour table, margins, then the split point between header and body. Colours go
    ''' out through tabCouleurs; everything else is returned in the structure.
    ''' </summary>
    Public Shared Function getInfosRtf(tmpstr As String, ByRef tabCouleurs() As Color) As structureRtf
        Dim printerX As Integer
        Dim structureRtfCeRtf As structureRtf = Nothing
        structureRtfCeRtf.defaultFont = -1
        Dim policesTotal As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String)
        Dim policesCaracteres As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String)
        Dim stylesCaracteres As Dictionary(Of Integer, StylesheetSettings) = New Dictionary(Of Integer, StylesheetSettings)
        'On regarde d'abord s'il y a une police par défaut
        Dim indexDeff As Integer = tmpstr.IndexOf("\deff")
        ' The test is > 0 rather than >= 0 because an RTF document starts with "{\rtf", so a tag
        ' at index 0 cannot occur.
        If indexDeff > 0 Then
            structureRtfCeRtf.defaultFont = lireNombre(tmpstr.Substring(indexDeff + 5))
        End If
        'On rempli le tableau contenant les polices
        Dim debutPolices As Integer = tmpstr.IndexOf("\fonttbl")
        Dim finPolices As Integer = debutPolices
        Dim index As Integer = debutPolices
        While (index < tmpstr.Length)
            'On verifie si c est une police normale ou au format rich x x{\* c est a dire dissimulé
            Dim debut As Integer = tmpstr.IndexOf("{\", index) + 1
            ' The ten characters after "\f" hold the font number; for "{\f1\fnil Calibri;}" this
            ' gives "1\fnil Cal".
            Dim str As String = tmpstr.Substring(debut + 2, 10)
            ' An entry whose first control word has no number, such as a "{\*" destination, is
            ' stepped over: the search resumes from its start and finds the next group after it.
            If Not (IsNumeric(str.Chars(0))) Then
                'C'est une police spéciale
                Dim strTmp As String = StringUtil.lireEntreCaracteres(tmpstr, debut, "{", "}")
                index = debut
                If tmpstr(index + 1) = "}" Then
                    Exit While
                End If
            Else
                'C'est une police normale
                Dim indexTmp As Integer = lireNombre(str)
                Dim curseur As Integer = debut
                ' Moves to the first space, which normally separates the entry's control words
                ' from the font name.
                While (tmpstr.Chars(curseur) <> " ")
                    curseur = curseur + 1
                End While
                'Si l'index est plus grand que la taille de la chaine c'est qu'on a trop avancé
                If index >= tmpstr.Length Then
                    Exit While
                End If
                ' ";}" ends a font entry; when it is missing, nothing is stored for this entry.
                Dim fin As Integer = tmpstr.IndexOf(";}", curseur)
                If (fin >= 0) Then
                    finPolices = fin
                    '    On verifie s il y a une balise dans la balise
                    Dim indexBaliseStart As Integer = debut
                    ' Reads the whole entry from its backslash to its closing brace; the brace
                    ' itself counts in the length.
                    Dim balise As String = lireBalise(tmpstr, indexBaliseStart)
                    ' For "\f1\fnil Calibri;}" the read text ends in ";}", so debut + length - 2
                    ' lands on the ';' before the brace.
                    finPolices = debut + balise.Length - 2
                    '        On regarde s il y a une balise dans la balise
                    Dim indexBaliseInside As Integer = balise.IndexOf("{")
                    If indexBaliseInside >= 0 Then
                        curseur = debut
                    End If
                    ' When the entry holds nested groups (for example alternate names), the name
                    ' start is moved past each nested group's closing brace so the name is taken
                    ' from after them.
                    While (indexBaliseInside >= 0)
                        Dim indexBaliseInEnd As Integer = indexBaliseInside
                        Dim baliseInside As String = lireBalise(balise, indexBaliseInEnd)
                        curseur = curseur + indexBaliseInEnd
                        indexBaliseInside = balise.IndexOf("{", indexBaliseInEnd)
                    End While
                End If
                If (fin >= 0) And (finPolices - (curseur + 1) > 0) Then
                    ' The text between the name start and the ';', e.g. "Calibri" in the example
                    ' above.
                    Dim strNomPolice As String = tmpstr.Substring(curseur + 1, finPolices - (curseur + 1))
                    ' A name that still holds control words keeps only the part after the last
                    ' backslash, and the leading word and number are stripped off: "fbidi Times
                    ' New Roman" becomes " Times New Roman" before trimming.
                    If strNomPolice.Contains("\") Then
                        Dim indexPointer As Int16 = strNomPolice.LastIndexOf("\")
                        strNomPolice = strNomPolice.Substring(indexPointer + 1)
                        lireChaine(strNomPolice)
                        lireNombre(strNomPolice)
                    End If
                    strNomPolice = strNomPolice.Trim
                    ' When the same font number appears twice, the first entry is kept in both
                    ' dictionaries.
                    If Not policesCaracteres.ContainsKey(indexTmp) Then
                        policesCaracteres.Add(indexTmp, Trim(strNomPolice))
                    End If
                    If Not policesTotal.ContainsKey(indexTmp) Then
                        policesTotal.Add(indexTmp, tmpstr.Substring(debut, (finPolices - debut)))
                    End If
                End If
                ' Skips the ";}" and scans to the next brace: '{' starts another entry, '}' closes
                ' the font table.
                index = finPolices + 2
                While (tmpstr.Chars(index) <> "}") And (tmpstr.Chars(index) <> "{")
                    index = index + 1
                End While
                If tmpstr.Chars(index) = "}" Then
                    Exit While
                End If
            End If
        End While
        ' Baseline style used when no stylesheet text modifies it: black, no style bits, font 0,
        ' no indents.
        structureRtfCeRtf.defaultStyle = New StylesheetSettings
        structureRtfCeRtf.defaultStyle.style = New styleRTF
        structureRtfCeRtf.defaultStyle.charSettings = New charactersSettings
        structureRtfCeRtf.defaultStyle.style.fontStl = Nothing
        structureRtfCeRtf.defaultStyle.style.fontColor = Color.Black
        structureRtfCeRtf.defaultStyle.charSettings.centerFont = False
        structureRtfCeRtf.defaultStyle.charSettings.modifierPositionX_Li = 0
        structureRtfCeRtf.defaultStyle.charSettings.modifierPositionX_Ri = 0
        structureRtfCeRtf.defaultStyle.style.indexFontActuelle = 0
        '        'Pour traiter la feuille de style qui est dans l entete on procede comme suit
        Dim debutStyle As Integer = tmpstr.IndexOf("\stylesheet")
        Dim indexStyle As Integer = debutStyle
        If debutStyle >= 0 Then
            ' A separate instance is used because getFontModification reads and writes instance
            ' fields; its styles and font dictionaries must be set because the "s" and "f" cases
            ' look them up.
            Dim optImpTmp As New RtfPrinter
            optImpTmp.optionsImpressionRTFActuelles.styles = New Dictionary(Of Integer, StylesheetSettings)
            optImpTmp.optionsImpressionRTFActuelles.listePolicesRtf = policesTotal
            Dim clImpressionT As clImpression = Nothing
            Dim indexMaxH As Integer = 0
            Dim maxTmp As Integer = 0
            Dim indexTmp As Integer = 0
            ' The text between "\stylesheet" and its first "{\s" entry holds the sheet's own
            ' formatting, which is applied to the default style.
            Dim finDebutBaliseStyle As Integer = tmpstr.IndexOf("{\s", debutStyle) + 1
            If finDebutBaliseStyle > 0 Then
                Dim strTmp As String = tmpstr.Substring(debutStyle, finDebutBaliseStyle - debutStyle)
                ' Each pass lets getFontModification consume the control word at the front, then
                ' skips to just after the next backslash; a pass on text that begins with a
                ' backslash reads an empty word and changes nothing.
                While strTmp.Length > 0
                    Call optImpTmp.getFontModification(False, strTmp, structureRtfCeRtf.defaultStyle.style, structureRtfCeRtf.defaultStyle.charSettings, clImpressionT, indexMaxH, maxTmp)
                    indexTmp = strTmp.IndexOf("\")
                    If indexTmp < 0 Then
                        Exit While
                    ElseIf strTmp.Length = 0 Then
                        Exit While
                    Else
                        strTmp = strTmp.Substring(indexTmp + 1)
                    End If
                End While
                ' One iteration per "{\sN ...;}" entry, reusing the same step-over rule as the
                ' font table for entries without a number.
                While indexStyle < tmpstr.Length And indexStyle >= 0
                    Dim debutBalise As Integer = tmpstr.IndexOf("{\s", indexStyle) + 1
                    'On verifie si c est une police normale ou au format rich x x{\* c est a dire dissimulé
                    Dim str As String = tmpstr.Substring(debutBalise + 2, 10)
                    If Not (IsNumeric(str.Chars(0))) Then
                        'C'est une police spéciale
                        Dim strSpeciale As String = StringUtil.lireEntreCaracteres(tmpstr, debutBalise, "{", "}")
                        indexStyle = debutBalise
                        If tmpstr(indexStyle + 1) = "}" Then
                            Exit While
                        End If
                    Else
                        'C'est une police normale
                        Dim indexTmpS As Integer = lireNombre(str)
                        'Si l'index est plus grand que la taille de la chaine c'est qu'on a trop avancé
                        If indexStyle >= tmpstr.Length Then
                            Exit While
                        End If
                        ' An entry ends at ";}", the same marker as a font entry.
                        Dim fin As Integer = tmpstr.IndexOf(";}", debutBalise)
                        ' Text from three characters past the backslash, i.e. after "\s" and the
                        ' first digit of the number, up to the ';'.
                        strTmp = tmpstr.Substring(debutBalise + 3, fin - (debutBalise + 3))
                        ' Each style gets a fresh parser instance and fresh style objects so that
                        ' entries do not inherit each other's formatting.
                        Dim optImpTmp2 As New RtfPrinter
                        optImpTmp2.optionsImpressionRTFActuelles.styles = New Dictionary(Of Integer, StylesheetSettings)
                        optImpTmp2.optionsImpressionRTFActuelles.listePolicesRtf = policesTotal
                        clImpressionT = Nothing
                        Dim stylllRTF As styleRTF = New styleRTF
                        stylllRTF.indexFontActuelle = 0
                        Dim charSettings As charactersSettings = New charactersSettings
                        indexMaxH = 0
                        maxTmp = 0
                        indexTmp = 0
                        ' Same one-word-per-pass replay as for the default style above.
                        While strTmp.Length > 0
                            Call optImpTmp2.getFontModification(False, strTmp, stylllRTF, charSettings, clImpressionT, indexMaxH, maxTmp)
                            indexTmp = strTmp.IndexOf("\")
                            If indexTmp < 0 Then
                                Exit While
                            Else
                                If strTmp.Length = 0 Then
                                    Exit While
                                Else
                                    strTmp = strTmp.Substring(indexTmp + 1)
                                End If
                            End If
                        End While
                        ' The first definition of a style number wins.
                        If Not stylesCaracteres.ContainsKey(indexTmpS) Then
                            Dim styleSettings As New StylesheetSettings
                            styleSettings.style = stylllRTF
                            styleSettings.charSettings = charSettings
                            stylesCaracteres.Add(indexTmpS, styleSettings)
                        End If
                        ' Steps past ";}" and scans to the next brace, as in the font table.
                        indexStyle = fin + 2
                        While tmpstr.Chars(indexStyle) <> "}" And tmpstr.Chars(indexStyle) <> "{"
                            indexStyle = indexStyle + 1
                        End While
                        If tmpstr.Chars(indexStyle) = "}" Then
                            Exit While
                        End If
                    End If
                End While
            End If
        End If
        '/    Sauvegarde des polices et stype en fonction de leur index en global
        '    On récupere ensuite les diverses couleurs
        ReDim tabCouleurs(1)
        ' With no colour table, tabCouleurs keeps two entries, both black.
        tabCouleurs(0) = Color.FromArgb(0, 0, 0)
        ' The getInfosRtf colour section depends on the group's first ';' ending RTF's automatic
        ' colour, which is skipped so that tabCouleurs(j) is the RTF colour j + 1; the "cf" case
        ' compensates by subtracting 1.
        Dim baliseCouleur As String = "{\colortbl"
        Dim indexBaliseCouleur As Integer = tmpstr.IndexOf(baliseCouleur)
        If indexBaliseCouleur > 0 Then
            Dim indexColorTblEnd As Integer = tmpstr.IndexOf(";", indexBaliseCouleur)
            '\colortbl;
            Dim debutEndIndex As Integer = indexColorTblEnd - indexBaliseCouleur + 1
            ' lireBalise also moves indexBaliseCouleur to the closing brace; only the returned
            ' text is used afterwards.
            Dim tmpT As String = lireBalise(tmpstr, indexBaliseCouleur)
            Dim strCouleur As String = tmpT.Substring(debutEndIndex)
            ' For "{\colortbl;\red255\green0\blue0;\red0\green0\blue255;}" the pieces are the two
            ' colour entries and a final "}", which parses as black.
            Dim tabCouleurT() As String = strCouleur.Split(";")
            ' The array is one longer than the piece count; the extra last slot stays at its
            ' default value.
            ReDim tabCouleurs(tabCouleurT.Length)
            For j As Integer = 0 To tabCouleurT.Length - 1
                Dim red As Integer = 0
                Dim green As Integer = 0
                Dim blue As Integer = 0
                ' Each component is looked up by name, so components may come in any order and a
                ' missing one counts as 0.
                Dim indexStart As Integer = tabCouleurT(j).IndexOf("\red")
                If Not indexStart < 0 Then
                    Dim strRed As String = tabCouleurT(j).Substring(indexStart + 4)
                    red = zerosivideInt(lireNombre(strRed))
                End If
                indexStart = tabCouleurT(j).IndexOf("\green")
                If Not indexStart < 0 Then
                    Dim strgreen As String = tabCouleurT(j).Substring(indexStart + 6)
                    green = zerosivideInt(lireNombre(strgreen))
                End If
                indexStart = tabCouleurT(j).IndexOf("\blue")
                If Not indexStart < 0 Then
                    Dim strblue As String = tabCouleurT(j).Substring(indexStart + 5)
                    blue = zerosivideInt(lireNombre(strblue))
                End If
                ' Example: the piece "\red255\green0\blue0" gives red, and it becomes
                ' tabCouleurs(0), referenced in the body as \cf1.
                tabCouleurs(j) = Color.FromArgb(red, green, blue)
            Next j
        End If
        ' fin des couleurs

        'On recupère les marges
        Dim baliseStylesheet As String = "\stylesheet"
        ' The stylesheet group's end pushes finPolices forward, so the margin and body-start
        ' searches below begin after the stylesheet.
        Dim indexStylesheet As Integer = tmpstr.IndexOf(baliseStylesheet)
        'On n'a pas besoin de retenir le contenu du \stylesheet, c'est juste une balise qui ne concerne pas l'entête
        If indexStylesheet > 0 Then
            ' lireBalise moves indexStylesheet (ByRef) to the closing brace of the group; the
            ' returned text itself is not needed.
            Dim strStlSheet As String = lireBalise(tmpstr, indexStylesheet)
            If indexStylesheet > finPolices Then
                finPolices = indexStylesheet
            End If
        End If
        ' -1 marks a side whose margin tag is absent.
        structureRtfCeRtf.marges = New RectangleF(-1, -1, -1, -1)
        ' Every margin search starts after the font table and stylesheet so that tags inside them
        ' are not picked up.
        printerX = tmpstr.IndexOf("\margl", finPolices)
        If printerX >= 0 Then
            ' Only a value that starts with a digit is kept, which rejects longer words sharing
            ' the prefix such as "\marglsxn". Example: "\margl1417" sets X to 1417.
            Dim positionDebutBalise As String = tmpstr.Substring(printerX + 6, 10)
            If positionDebutBalise.Length > 0 Then
                If IsNumeric(positionDebutBalise.Chars(0)) Then
                    structureRtfCeRtf.marges.X = lireNombre(positionDebutBalise)
                End If
            End If
        End If
        printerX = tmpstr.IndexOf("\margr", finPolices)
        If printerX >= 0 Then
            Dim positionDebutBalise As String = tmpstr.Substring(printerX + 6, 10)
            If positionDebutBalise.Length > 0 Then
                If IsNumeric(positionDebutBalise.Chars(0)) Then
                    structureRtfCeRtf.marges.Width = lireNombre(positionDebutBalise)
                End If
            End If
        End If
        printerX = tmpstr.IndexOf("\margt", finPolices)
        If printerX >= 0 Then
            Dim positionDebutBalise As String = tmpstr.Substring(printerX + 6, 10)
            If positionDebutBalise.Length > 0 Then
                If IsNumeric(positionDebutBalise.Chars(0)) Then
                    structureRtfCeRtf.marges.Y = lireNombre(positionDebutBalise)
                End If
            End If
        End If
        printerX = tmpstr.IndexOf("\margb", finPolices)
        If printerX >= 0 Then
            Dim positionDebutBalise As String = tmpstr.Substring(printerX + 6, 10)
            If positionDebutBalise.Length > 0 Then
                If IsNumeric(positionDebutBalise.Chars(0)) Then
                    structureRtfCeRtf.marges.Height = lireNombre(positionDebutBalise)
                End If
            End If
        End If
        '/    On récupere ensuite le texte
        Dim indexEndEntete As Integer = tmpstr.IndexOf("\lang", finPolices)
        ' The body starts at "\viewkind" when present, otherwise at the first "\lang" after the
        ' font table, and an earlier "\header\" takes precedence over both.
        Dim indexLang As Integer = tmpstr.IndexOf("\viewkind", finPolices)
        Dim indexHeader As Integer = tmpstr.IndexOf("\header\", finPolices)
        If indexLang <> -1 Then
            indexEndEntete = indexLang
        End If
        If indexHeader > -1 And indexHeader < indexEndEntete Then
            indexEndEntete = indexHeader
        End If
        ' The body begins at the next backslash after the chosen tag, so the tag itself stays in
        ' the header prefix, where initialiserImpressionRTF replays it.
        indexEndEntete = tmpstr.IndexOf("\", indexEndEntete + 1)
        ' posFinEntete and texteEnteteRTF share the same split point, so header and body together
        ' cover the source up to the last brace.
        structureRtfCeRtf.posFinEntete = indexEndEntete
        ' +2 steps past the closing brace that ended the font table or stylesheet.
        structureRtfCeRtf.posFinPolices = finPolices + 2
        structureRtfCeRtf.polices = policesCaracteres
        structureRtfCeRtf.policesTotal = policesTotal
        structureRtfCeRtf.styles = stylesCaracteres
        Dim indexFinRTF As Integer = tmpstr.LastIndexOf("}") '/On reduit l entete d un caratere pour ne pas integrer l'accolade fermante qui fera disparaitre l entete
        ' Throws if the document has no '}' after the body start, since the length would be
        ' negative.
        structureRtfCeRtf.texteRtf = tmpstr.Substring(indexEndEntete, indexFinRTF - indexEndEntete)
        structureRtfCeRtf.texteEnteteRTF = tmpstr.Substring(0, indexEndEntete)
        Return structureRtfCeRtf
    End Function
    ''' <summary>
    ''' Returns the leading run of letters and digits without consuming it, so "f12 Arial" gives
    ''' "f12" and str is left unchanged.
    ''' </summary>
    Public Shared Function lireChaineBalise(ByRef str As String) As String
        Dim result As String = ""
        For i As Integer = 0 To str.Length - 1
            If Char.IsLetter(str.Chars(i)) Or Char.IsDigit(str.Chars(i)) Then
                result = result & str.Chars(i)
            Else
                Exit For
            End If
        Next i
        lireChaineBalise = result
    End Function
    ''' <summary>
    ''' Consumes and returns the leading letters: "fs24\b" returns "fs" and leaves "24\b".
    ''' Char.IsLetter also accepts accented letters.
    ''' </summary>
    Public Shared Function lireChaine(ByRef str As String) As String
        Dim result As String = ""
        For i As Integer = 0 To str.Length - 1
            If Char.IsLetter(str.Chars(i)) Then
                result = result & str.Chars(i)
            Else
                Exit For
            End If
        Next i
        str = str.Substring(result.Length)
        lireChaine = result
    End Function
    ''' <summary>
    ''' Consumes and returns leading digits, with a '-' accepted only in first position: "-360\li"
    ''' returns "-360" and leaves "\li". An empty result means no number was there; callers convert
    ''' the string to Integer, mostly through zerosivideInt.
    ''' </summary>
    Public Shared Function lireNombre(ByRef str As String) As String
        Dim result As String = ""
        For i As Integer = 0 To str.Length - 1
            If Char.IsDigit(str.Chars(i)) Or (i = 0 And str.Chars(i) = "-") Then
                result = result & str.Chars(i)
            Else
                Exit For
            End If
        Next i
        str = str.Substring(result.Length)
        lireNombre = result
    End Function
    ''' <summary>
    ''' True for a digit or '-', i.e. a character that can start an RTF numeric parameter.
    ''' </summary>
    Public Function estNombre(ByVal car As Char) As Boolean
        estNombre = IsNumeric(car) Or car = "-"
    End Function
    ''' <summary>
    ''' Bookmark words; getFontModification drops their numeric tail through lireNombre.
    ''' </summary>
    Public Function estTrashyInstructionAvecChaine(ByVal instruction As String) As Boolean
        Select Case instruction
            Case "bkmkstart" 'Marque-page
                Return True
            Case "bkmkend"
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' VB has no fall-through, so each listed Case with an empty body leaves the Select and reaches
    ''' Return True; only Case Else returns False. With Option Compare Text the match ignores case.
    ''' </summary>
    Public Function estTrashyInstructionAvecNombre(ByVal instruction As String) As Boolean
        Select Case instruction
            Case "sectunlocked"
            Case "trwWidth" 'Largeur de tout le tableau (ne sert à rien pour l'instant)
            Case "fet" 'Utile pour le traitement de certains fichiers
            Case "trleft" 'Utile pour le traitement de certains fichiers
            Case "linex" 'Utile pour l'insertion de flèches permettant de pointer le texte
            Case "liney" 'Utile pour l'insertion de flèches permettant de pointer le texte
            Case "posx"
            Case "posy"
            Case "dxfrtext" 'Utile pour l'insertion de flèches permettant de pointer le texte
            Case "dfrmtxtx" 'Utile pour l'insertion de flèches permettant de pointer le texte
            Case "dfrmtxty" 'Utile pour l'insertion de flèches permettant de pointer le texte
            Case "clwWidth" 'Utile pour le traitement de certains fichiers
            Case "clftsWidth" 'Utile pour le traitement de certains fichiers
            Case "uc"
            Case "lin" 'Utile pour les balises shp
            Case "rin" 'Utile pour les balises shp
            Case "trautofit" 'Largeur automatique de tableau
            Case "trpaddfl"
            Case "trpaddfr"
            Case "hyphpar"
            Case "pararsid"
            Case "arsid"
            Case "brdrw"
            Case "alang"
            Case "lang"
            Case "langfe"
            Case "langfenp"
            Case "langnp"
            Case "pnseclvl"
            Case "pnstart"
            Case "pnindent"
            Case "viewscale"
            Case "kerning"
            Case "headery"
            Case "footery"
            Case "colsx"
            Case "sectlinegrid"
            Case "sb"
            Case "cs"
            Case "stshfdbch"
            Case "adeff"
            Case "rsid"
            Case "af"
            Case "insrsid"
            Case "rsidroot"
            Case "yr"
            Case "afs"
            Case "fcs"
            Case "cgrid"
            Case "outlinelevel"
            Case "irow"
            Case "irowband"
            Case "ts"
            Case "tblind"
            Case "tblindtype"
            Case "charrsid"
            Case "yts"
            Case "tblrsid"
            Case "trpaddfb"
            Case "trpaddft"
            Case "tabsnoovrlp"
            Case "ilfomacatclnup"
            Case "ilfomacatclnup"
            Case Else
                Return False
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Cursor position before the current table started; restored at the table's end when the table
    ''' is not aligned on the text flow.
    ''' </summary>
    Dim savePrinterXAvantTableau As Integer = 0
    Dim savePrinterYAvantTableau As Integer = 0
    ''' <summary>
    ''' Filled by getInfosRtf in initialiserImpressionRTF; index j holds RTF colour j + 1.
    ''' </summary>
    Private tabCouleurs() As Color
    ''' <summary>
    ''' Places the table so that its right edge lands at totalWidth: printerX becomes totalWidth in
    ''' twips minus the last cumulative cell edge. If totalWidth is 9000 twips and the last edge is
    ''' 4000, printerX becomes 5000.
    ''' </summary>
    Private Sub alignRightTableau(ByVal totalWidth As Single)
        printerX = _PixelsToTwipsX(totalWidth)
        If Not tabInfosList(indexTableau).taillesColonnesTableau Is Nothing Then
            If tabInfosList(indexTableau).taillesColonnesTableau.Length > 0 Then
                ' The last entry of taillesColonnesTableau is the total table width because the
                ' widths are cumulative.
                printerX -= tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).taillesColonnesTableau.Length - 1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Extracts the plain words that follow formatting control words, e.g. "\b\i Hello}" gives
    ''' "Hello"; posFin is not read or set.
    ''' </summary>
    Public Shared Function lireChaineSansFormat(ByRef tmpstr As String, ByVal posDebut As Integer, ByRef posFin As Integer) As String
        Dim resultat As String = ""
        Dim strAExtraire As String = tmpstr.Substring(posDebut)
        strAExtraire = strAExtraire.Replace("}", "")
        strAExtraire = strAExtraire.Replace("}", "")
        ' Each pass strips one control word with its number; when a space and a non-backslash
        ' follow, the leading run of letters after the space is appended to the result.
        While (strAExtraire.Length > 0 AndAlso strAExtraire.Chars(0) = "\")
            strAExtraire = strAExtraire.Substring(1)
            Dim rienLu As Boolean = True
            Dim strLire As String = lireChaine(strAExtraire)
            If strLire.Length > 0 Then
                rienLu = False
            End If
            strLire = lireNombre(strAExtraire)
            If strLire.Length > 0 Then
                rienLu = False
            End If
            If strAExtraire.Length > 1 AndAlso strAExtraire.Chars(0) = " " Then
                If (strAExtraire.Chars(1) <> "\") Then
                    strAExtraire = strAExtraire.Substring(1)
                    resultat = resultat & lireChaine(strAExtraire)
                End If
            End If
            ' Stops on a backslash that was followed by neither letters nor digits, as long as
            ' nothing has been collected yet.
            If rienLu And resultat = "" Then
                Exit While
            End If
        End While
        Return resultat
    End Function
    ''' <summary>
    ''' Resets the current table level at the start of a table or nested table; it does nothing when
    ''' indexTableau has no entry in tabInfosList.
    ''' </summary>
    Private Sub initialiserTableau()
        If Not indexTableau < tabInfosList.Count Then
            Exit Sub
        End If
        ' For an outer table, the row top and the saved Y come from the text cursor; a nested
        ' table inherits its parent's row top, or 0 for the first entry.
        If Not estTableau Then
            tabInfosList(indexTableau).maxHeightRowTableau = 0
            tabInfosList(indexTableau).yRowTableau = printerY
            savePrinterYAvantTableau = printerY
        Else
            If indexTableau > 0 Then
                tabInfosList(indexTableau).yRowTableau = tabInfosList(indexTableau - 1).yRowTableau
            Else
                tabInfosList(indexTableau).yRowTableau = 0
            End If
        End If
        estTableau = True
        tabInfosList(indexTableau).tableauSansTaille = True
        tabInfosList(indexTableau).tableauAligneSurTexte = True
        tabInfosList(indexTableau).colonneActuelleTableau = 0
        tabInfosList(indexTableau).colonneActuelleTableauPosX = 0
        ' Two slots, both 0, so that taillesColonnesTableau(0) can be read before any \cellx has
        ' been seen.
        tabInfosList(indexTableau).taillesColonnesTableau = New Integer(1) {}
        tabInfosList(indexTableau).taillesColonnesTableau(0) = 0
        tabInfosList(indexTableau).ligneActuelleTableau = 0
        tabInfosList(indexTableau).hauteurMinimaleLigneTableau = 0
        tabInfosList(indexTableau).posXTableau = printerX
        tabInfosList(indexTableau).xCellTableau = tabInfosList(indexTableau).posXTableau
        tabInfosList(indexTableau).posYTableau = 0
        tabInfosList(indexTableau).alignementVerticalTableau = TextAlign.Top
        tabInfosList(indexTableau).alignementHorizontalTableau = HorizontalAlignement.Left
        alignementTexte = TextAlign.Top
        savePrinterXAvantTableau = printerX
        beginTableau = False
        ajouteHauteurPourMesureTableau = 0
    End Sub


    ''' <summary>
    ''' True while the parser is inside a table row; it changes how line breaks, wrapping and
    ''' drawing treat the cursor.
    ''' </summary>
    Dim estTableau As Boolean = False
    ''' <summary>
    ''' Set by the first \intbl of a row so that later \intbl words do not reset the width counter
    ''' again.
    ''' </summary>
    Dim beginTableau As Boolean = False
    ''' <summary>
    ''' Set by the \header and \footer words; imprRTF sees it right after getFontModification
    ''' returns and then renders the group that follows separately.
    ''' </summary>
    Dim estHeader As Boolean = True
    Dim estFooter As Boolean = False
    ''' <summary>
    ''' True while imprRTF recurses into a header or footer; page-overflow checks are skipped in
    ''' that state so the header or footer is never split across pages.
    ''' </summary>
    Dim estSubHeaderFooter As Boolean = False
    ''' <summary>
    ''' Height in twips of the measured header, taken from its last h slot; 0 means it has not been
    ''' measured yet.
    ''' </summary>
    Public hauteurHeader As Integer = 0
    Dim hauteurFooter As Integer = 0
    Public printerX As Integer
    Public printerY As Integer
    Public indexTabulation As Integer = 0
    Public ajouteHauteurPourMesureTableau As Integer = 0
    ''' <summary>
    ''' Height in pixels of the reference font for the current line; decalageHauteurFont shifts
    ''' smaller or larger fonts vertically relative to it.
    ''' </summary>
    Dim baseHauteurFont As Integer
    Dim decalageHauteurFont As Integer
    ''' <summary>
    ''' Number of open table levels; 0 means no table has started.
    ''' </summary>
    Private niveauImbricationTableau As Integer = 0
    Private indexTableau As Short = 0
    Private tabInfosList As List(Of infosTableau) = New List(Of infosTableau)
    ''' <summary>
    ''' True after a measuring pass; the first drawing call afterwards clears tabInfosList so that
    ''' drawing starts from clean table state.
    ''' </summary>
    Private EtaitEnModeMesure As Boolean = True
    ''' <summary>
    ''' False at the start of each line; the first run of the line then re-reads printerY from the h
    ''' slot that measuring recorded for it.
    ''' </summary>
    Private initPrinterY As Boolean = False
    ''' <summary>
    ''' Set when a table row ends so that the next text run re-synchronises printerY with h.
    ''' </summary>
    Private apresFinTableau As Boolean = False
    ''' <summary>
    ''' Height in twips accumulated for the current line or row; passed ByRef to the layout methods,
    ''' which reset it once it has been recorded.
    ''' </summary>
    Public max As Integer
    ''' <summary>
    ''' Reads every \cellx in tmpstr into cumulative column edges. With 108 twips of padding each
    ''' side, "\cellx2000\cellx4000" gives 2216 and 4432 before scaling by getWidthFactor.
    ''' </summary>
    Private Sub lireTailleColonnesTableau(ByRef tmpstr As String, ByRef graphic As clImpression)
        Dim indexCellx As Integer = tmpstr.IndexOf("\cellx")
        If indexCellx = -1 Then
            tabInfosList(indexTableau).tableauSansTaille = True
        End If
        ' Loops until IndexOf finds no more \cellx; the ten characters read after each tag must
        ' exist in the string.
        Do Until (If(indexCellx < 0, True, False))
            tabInfosList(indexTableau).tableauSansTaille = False
            tabInfosList(indexTableau).colonneActuelleTableauPosX += 1
            ReDim Preserve tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).colonneActuelleTableauPosX - 1)
            Dim str As String = tmpstr.Substring(indexCellx + 6, 10)
            ' The k-th column adds k times the sum of left and right padding, because each earlier
            ' cell contributed its own padding to the running edge.
            tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).colonneActuelleTableauPosX - 1) = zerosivideInt(lireNombre(str)) + tabInfosList(indexTableau).colonneActuelleTableauPosX * (tabInfosList(indexTableau).margeGaucheTableau + tabInfosList(indexTableau).margeDroiteTableau)
            tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).colonneActuelleTableauPosX - 1) *= graphic.getWidthFactor
            indexCellx = tmpstr.IndexOf("\cellx", indexCellx + 1)
        Loop
    End Sub
    ''' <summary>
    ''' Consumes one control word (and usually its numeric parameter) from the front of tmpstr,
    ''' which must begin just after the backslash, and applies its effect to the style, paragraph
    ''' settings, table state or cursor. The rest of tmpstr is left for the caller, and some cases
    ''' also cut whole groups or prepend markers.
    ''' </summary>
    Private Sub getFontModification(ByVal pourMesure As Boolean, ByRef tmpstr As String, ByRef styllRTF As styleRTF,
                                    ByRef charSettings As charactersSettings, ByRef graphic As clImpression,
                                    ByRef max As Integer, ByRef decalageY As Integer)
        Dim fontId As String = lireChaine(tmpstr)
        ' Option Compare Text makes these case labels match regardless of case.
        Select Case fontId
            ' Half-points, so \fs24 is stored as 24 and drawn at 12 points.
            Case "fs"
                styllRTF.taillePolice = zerosivideInt(lireNombre(tmpstr))
            ' Only sets a flag; imprRTF reads the group that follows and renders it as the footer.
            Case "footer", "footerr"
                estFooter = True
            Case "header", "headerr"
                estHeader = True
            ' Left-page header and footer groups are dropped: the text is cut to their closing
            ' brace, which stays in place so the caller still pops the group.
            Case "headerl"
                Dim idx As Integer = 0
                Dim balise As String = lireBalise(tmpstr, idx)
                tmpstr = tmpstr.Substring(idx)
            Case "footerl"
                Dim idx As Integer = 0
                Dim balise As String = lireBalise(tmpstr, idx)
                tmpstr = tmpstr.Substring(idx)
            ' \cf0 (RTF's automatic colour) and out-of-range numbers leave the colour unchanged;
            ' \cf3 selects tabCouleurs(2) because getInfosRtf skipped the automatic entry.
            Case "cf"
                If tabCouleurs IsNot Nothing Then
                    Dim position As Integer = zerosivideInt(lireNombre(tmpstr))
                    If (position < tabCouleurs.Length) And (position > 0) Then
                        styllRTF.fontColor = tabCouleurs(position - 1)
                        styllRTF.fontColorTmp = True
                    End If
                End If
            Case "trrh"
                tabInfosList(indexTableau).hauteurMinimaleLigneTableau = zerosivideInt(lireNombre(tmpstr))
            Case "itap"
                'Les tableaux imbriqués sont stockés dans une balise "\*\nesttableprops"
                'Pour chaque cellule de chaque ligne du tableau. 
                'Ils sont imbriqués dans ces cellules via "\nestcell (''INDEX_IMBRICATION'') // C'est ICI une balise au format de nombre (\lang1036 // \itap4)
                'Il sont suivis de "\itap (''INDEX_IMBRICATION'' - 1)"
                'A partir de ce "Itap" pour les tableax imbriqués (possiblement plus d'une colonne) les délimitations sont repérés par  '\nestrow
                Dim itapValue As Integer = zerosivideInt(lireNombre(tmpstr))
                ' \itap0 means the paragraph is outside any table.
                If itapValue = 0 Then
                    estTableau = False
                    Exit Select
                End If
                ' Looks ahead from the first \nestcell: every following \itap at the same level
                ' jumps to the next \nestcell, and the scan stops at the first \itap with a
                ' different level, leaving idxItap on it or at -1.
                Dim idxNestTableProp As Integer = tmpstr.IndexOf("{\*\nesttableprops")
                Dim idxNestCell As Integer = tmpstr.IndexOf("\nestcell")
                Dim idxNestCellStart As Integer = -1
                Dim idxItap As Integer = -1
                Dim curseur As Integer = idxNestCell
                While True
                    idxItap = tmpstr.IndexOf("\itap", curseur + 1)
                    If idxItap = -1 Then
                        Exit While
                    Else
                        Dim itapStr As String = tmpstr.Substring(idxItap + 5, 10)
                        Dim itapValueTmp As Integer = zerosivideInt(lireNombre(itapStr))
                        If (Not itapValueTmp = itapValue) Then
                            Exit While
                        End If
                        idxNestCellStart = tmpstr.IndexOf("\nestcell", idxItap)
                        curseur = idxNestCellStart
                        If idxNestCellStart = -1 Then
                            idxItap = -1
                            Exit While
                        End If
                    End If
                End While
                ' Looks for an existing entry at this nesting level; the first match wins.
                Dim indexTableauTmp As Short = -1
                For i As Int16 = 0 To (tabInfosList.Count - 1)
                    If tabInfosList(i).indexImbricationTableau = itapValue Then
                        indexTableauTmp = i
                        Exit For
                    End If
                Next
                ' A new level either reuses entry 0 when no table is open yet, or appends a new
                ' entry and makes it current, then resets it with initialiserTableau.
                If indexTableauTmp < 0 Then
                    If niveauImbricationTableau = 0 Then
                        If indexTableau < tabInfosList.Count Then
                            tabInfosList(indexTableau).indexImbricationTableau = itapValue
                        End If
                    Else
                        Dim infosTableau As New infosTableau
                        infosTableau.indexImbricationTableau = itapValue
                        tabInfosList.Add(infosTableau)
                        indexTableau = tabInfosList.Count - 1
                    End If
                    niveauImbricationTableau += 1
                    Call initialiserTableau()
                Else
                    indexTableau = indexTableauTmp
                End If
                ' The nested table's properties group is only used when it comes before the level
                ' change found above.
                If idxNestTableProp >= 0 And (idxNestTableProp < idxItap Or idxItap = -1) Then
                    Dim idxTmp As Integer = idxNestTableProp
                    Dim balise As String = lireBalise(tmpstr, idxTmp)
                    Call lireTailleColonnesTableau(balise, graphic)
                    ' The properties group is replaced by a \nestend marker, so that reaching this
                    ' point in the text later flags the nested level as complete.
                    tmpstr = tmpstr.Remove(idxNestTableProp, balise.Length)
                    tmpstr = tmpstr.Insert(idxNestTableProp, "\nestend")
                    Dim baliseSplit() As String = balise.Split("\")
                    ' Pieces 0 to 2 of the split are "{", "*" and "nesttableprops", so replay
                    ' starts at index 3 with the row's own control words.
                    For i As Integer = 3 To baliseSplit.Count - 1
                        If Trim(baliseSplit(i)).Length > 0 Then
                            Call getFontModification(False, baliseSplit(i), styllRTF, charSettings, graphic, max, decalageY)
                        End If
                    Next i
                End If
            ' The nested level is not closed here; the next \trowd at a nested level does that.
            Case "nestend"
                tabInfosList(indexTableau).termineImbrication = True
            ' At depth 0 this starts the outer table. Its column widths are read only up to the
            ' next \trowd, so each row contributes just its own \cellx values.
            Case "trowd" 'Début du tableau
                If niveauImbricationTableau = 0 Then
                    tabInfosList(indexTableau).indexImbricationTableau = 0
                    niveauImbricationTableau += 1

                    Call initialiserTableau()
                    Dim idxNextTableau As Integer = 0
                    Dim trowdPosition As Integer = tmpstr.IndexOf("\trowd")
                    Dim baliseTmp As String = ""
                    If trowdPosition < 0 Then
                        baliseTmp = tmpstr
                    Else
                        baliseTmp = tmpstr.Substring(0, trowdPosition)
                    End If
                    Call lireTailleColonnesTableau(baliseTmp, graphic)
                Else
                    ' A \trowd inside a completed nested table closes that level: the entry is
                    ' removed and the cursor returns to the parent's current cell and row top.
                    If tabInfosList(indexTableau).termineImbrication Then
                        niveauImbricationTableau -= 1
                        indexTableau -= 1
                        tabInfosList(indexTableau).colonneActuelleTableauPosX = 0
                        tabInfosList.RemoveAt(tabInfosList.Count - 1)
                        printerX = tabInfosList(indexTableau).posXTableau + tabInfosList(indexTableau).margeGaucheTableau
                        If tabInfosList(indexTableau).colonneActuelleTableau > 0 Then
                            printerX += tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).colonneActuelleTableau - 1)
                        End If
                        printerY = tabInfosList(indexTableau).yRowTableau
                    End If
                End If
            ' \trgaph gives half the space between cells, so the same value is used as both the
            ' left and right padding.
            Case "trgaph"
                tabInfosList(indexTableau).margeGaucheTableau = zerosivideInt(lireNombre(tmpstr))
                tabInfosList(indexTableau).margeDroiteTableau = tabInfosList(indexTableau).margeGaucheTableau
            Case "cellx" 'Largeur de cellule du tableau
                ' Only the outer table takes widths from \cellx here; nested tables get theirs
                ' from the nesttableprops group, and their \cellx number is just consumed.
                If indexTableau = 0 Then 'Si on est dans un tableau imbriqué on utilise pas les tailles
                    tabInfosList(indexTableau).colonneActuelleTableauPosX += 1
                    ReDim Preserve tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).colonneActuelleTableauPosX)
                    tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).colonneActuelleTableauPosX - 1) = zerosivideInt(lireNombre(tmpstr)) + tabInfosList(indexTableau).colonneActuelleTableauPosX * (tabInfosList(indexTableau).margeGaucheTableau + tabInfosList(indexTableau).margeDroiteTableau)
                    tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).colonneActuelleTableauPosX - 1) *= graphic.getWidthFactor
                Else
                    Dim str As String = lireNombre(tmpstr)
                End If
            ' The first \intbl of a row resets the column counter so that that row's \cellx values
            ' rebuild the widths from column 0.
            Case "intbl" 'Début d'une nouvelle ligne de tableau
                If Not beginTableau Then
                    tabInfosList(indexTableau).colonneActuelleTableauPosX = 0
                    beginTableau = True
                End If
            Case "tdfrmtxtLeft" 'marge entre le texte et le tableau (en Twips)
                Dim n As String = lireNombre(tmpstr)
            Case "tdfrmtxtRight" 'marge entre le texte et le tableau (en Twips)
                Dim n As String = lireNombre(tmpstr)
            Case "tposxl" 'Position à gauche du tableau
                tabInfosList(indexTableau).alignementHorizontalTableau = HorizontalAlignement.Left
            ' Right-aligns the table against the printable right edge, but only while no cell of
            ' the row has been written yet.
            Case "posxr" 'Position à droite du tableau
                tabInfosList(indexTableau).tableauAligneSurTexte = False
                tabInfosList(indexTableau).alignementHorizontalTableau = HorizontalAlignement.Right
                If tabInfosList(indexTableau).colonneActuelleTableau = 0 Then
                    'Alignage sur le bord droit du tableau
                    alignRightTableau(graphic.getTotalSize.Width - graphic.getBounds.Left - graphic.getMarginBounds.Width)
                    tabInfosList(indexTableau).posXTableau = printerX
                    tabInfosList(indexTableau).xCellTableau = tabInfosList(indexTableau).posXTableau
                End If
            ' For a nested table, the right edge of the parent's current cell is used instead of
            ' the page width.
            Case "tposxr" 'Position à droite du tableau (un peu differente de la balise posxr)
                tabInfosList(indexTableau).tableauAligneSurTexte = False
                tabInfosList(indexTableau).alignementHorizontalTableau = HorizontalAlignement.Right
                Dim pageWidth As Single = 0
                If indexTableau = 0 Then
                    pageWidth = graphic.getTotalSize.Width - graphic.getBounds.Left - graphic.getMarginBounds.Width
                Else
                    ' The parent's left edge plus its cumulative width at the current column, plus
                    ' the margin bound, minus the parent's right padding.
                    pageWidth = tabInfosList(indexTableau - 1).posXTableau + tabInfosList(indexTableau - 1).taillesColonnesTableau(tabInfosList(indexTableau - 1).colonneActuelleTableau) + graphic.getMarginBounds.Left - tabInfosList(indexTableau - 1).margeDroiteTableau
                    pageWidth = _TwipsToPixelsX(pageWidth)
                End If
                alignRightTableau(pageWidth)
                tabInfosList(indexTableau).posXTableau = printerX
                tabInfosList(indexTableau).xCellTableau = tabInfosList(indexTableau).posXTableau
            ' Absolute table X in twips; the cursor and the first cell start there.
            Case "tposx" 'Position à gauche du tableau
                tabInfosList(indexTableau).posXTableau = zerosivideInt(lireNombre(tmpstr))
                printerX = tabInfosList(indexTableau).posXTableau
                tabInfosList(indexTableau).xCellTableau = tabInfosList(indexTableau).posXTableau
            ' Table Y; a nested table's value is made relative to the parent row's top, and the
            ' cursor moves there.
            Case "tposy" 'Position à gauche du tableau
                tabInfosList(indexTableau).posYTableau = zerosivideInt(lireNombre(tmpstr))
                If indexTableau > 0 Then
                    tabInfosList(indexTableau).posYTableau += tabInfosList(indexTableau - 1).yRowTableau
                End If
                tabInfosList(indexTableau).yRowTableau = tabInfosList(indexTableau).posYTableau
                printerY = tabInfosList(indexTableau).yRowTableau
            ' Remembered in alignementTexte and used by imprimerTexte and the line-break code for
            ' the cell's text.
            Case "clvertalt" 'Alignement vertical haut
                alignementTexte = TextAlign.Top
            Case "clvertalc" 'Alignement vertical centré
                alignementTexte = TextAlign.Center
            Case "clvertalb" 'Alignement vertical bas
                alignementTexte = TextAlign.Bottom
            Case "cltxlrtb" 'Affichage du texte de la cellule horizontal
            ' Vertical cell text: imprimerTexte draws it with a vertical string format and
            ' PrintTextMultiLignes prints it without wrapping.
            Case "cltxtbrl" 'Affichage du texte de la cellule vertical
                alignementTexte = TextAlign.VerticalRight
            Case "trpaddl" 'Marge gauche à l’intérieur du tableau (utilisé comme espace entre les cellules du tableau) (en Twips)
                If indexTableau < tabInfosList.Count Then
                    tabInfosList(indexTableau).margeGaucheTableau = zerosivideInt(lireNombre(tmpstr))
                End If
            Case "trpaddr" 'Marge droite à l’intérieur du tableau (utilisé comme espace entre les cellules du tableau) (en Twips)
                If indexTableau < tabInfosList.Count Then
                    tabInfosList(indexTableau).margeDroiteTableau = zerosivideInt(lireNombre(tmpstr))
                End If
            ' End of a cell: pending centred text is flushed, the cursor moves to the next cell's
            ' left edge, the row height is updated, and printerY returns to the row top.
            Case "cell", "nestcell" 'Fin de cellule de tableau
                If charSettings.centerFont Then
                    decalageY = 0
                    PrintTextMultiLignes(graphic, optionsImpressionRTFActuelles.texteCentre, printerX, decalageY,
                        optionsImpressionRTFActuelles.defaultFontFt, pourMesure, True)
                    optionsImpressionRTFActuelles.texteCentre = ""
                End If
                ' The width array is grown when the cell count passes its length, so that reading
                ' the finished cell's edge below stays within range.
                tabInfosList(indexTableau).colonneActuelleTableau = tabInfosList(indexTableau).colonneActuelleTableau + 1
                If tabInfosList(indexTableau).taillesColonnesTableau Is Nothing Then
                    ReDim Preserve tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).colonneActuelleTableau)
                Else
                    If tabInfosList(indexTableau).taillesColonnesTableau Is Nothing Or tabInfosList(indexTableau).taillesColonnesTableau.Length <= tabInfosList(indexTableau).colonneActuelleTableau Then
                        ReDim Preserve tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).colonneActuelleTableau)
                    End If
                End If
                ' The finished cell's cumulative right edge is the next cell's left edge.
                printerX = tabInfosList(indexTableau).posXTableau + tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).colonneActuelleTableau - 1)
                tabInfosList(indexTableau).xCellTableau = printerX
                ' One line of the current font, in twips, is added because printerY is the top of
                ' the cell's last line, not its bottom.
                Dim baseDecalage As Single = _PixelsToTwipsY(printerFont.Height - 1)
                If printerY - tabInfosList(indexTableau).yRowTableau + ajouteHauteurPourMesureTableau + baseDecalage + decalageY > tabInfosList(indexTableau).maxHeightRowTableau Then
                    tabInfosList(indexTableau).maxHeightRowTableau = (printerY - tabInfosList(indexTableau).yRowTableau + ajouteHauteurPourMesureTableau + baseDecalage + decalageY)
                End If
                If alignementTexte = TextAlign.Center Then
                End If
                'Attention : voir s il en faut pas remettre une ligne quand on est en mode mesure
                ajouteHauteurPourMesureTableau = 0
                decalageHauteurFont = 0
                baseHauteurFont = printerFont.Height
                ' Every cell of a row starts at the same Y.
                printerY = tabInfosList(indexTableau).yRowTableau
            ' End of a row: either the whole table ends and the cursor goes below it (or back to
            ' where it was), or the next row's top is set under this one.
            Case "row" 'Fin de ligne de tableau
                tabInfosList(indexTableau).ligneActuelleTableau += 1
                tabInfosList(indexTableau).colonneActuelleTableau = 0
                Dim exitRowTableau As Boolean = False
                ' The table counts as finished when the row counter reaches the width array's
                ' length, when no further \row follows, or when the next \trowd comes before the
                ' next \row (including when there is no \trowd at all); a row followed by its own
                ' \trowd therefore closes the table state and the next \trowd opens it again.
                If tabInfosList(indexTableau).ligneActuelleTableau >= tabInfosList(indexTableau).taillesColonnesTableau.Length Then
                    exitRowTableau = True
                Else
                    Dim indexNextRow As Integer = tmpstr.IndexOf("\row")
                    If indexNextRow < 0 Then
                        exitRowTableau = True
                    Else
                        Dim indexNextTrowd As Integer = tmpstr.IndexOf("\trowd")
                        If indexNextTrowd < indexNextRow Then
                            exitRowTableau = True
                        End If
                    End If
                End If
                ' Closing drops all nested entries and keeps entry 0 as the base for the next
                ' table.
                If exitRowTableau Then
                    estTableau = False
                    niveauImbricationTableau = 0
                    savePrinterXAvantTableau = tabInfosList(0).posXTableau
                    savePrinterYAvantTableau = tabInfosList(0).yRowTableau
                    If tabInfosList.Count > 1 Then
                        tabInfosList.RemoveRange(1, tabInfosList.Count - 1)
                    End If
                    indexTableau = 0

                    ' \trrh sets the minimum row height, which overrides a shorter measured
                    ' height.
                    If tabInfosList(indexTableau).maxHeightRowTableau < tabInfosList(indexTableau).hauteurMinimaleLigneTableau Then
                        tabInfosList(indexTableau).maxHeightRowTableau = tabInfosList(indexTableau).hauteurMinimaleLigneTableau
                    End If
                    ' For a table in the text flow, the cursor goes below the row, and never above
                    ' the current max; otherwise it returns to where it was before the table.
                    If tabInfosList(indexTableau).tableauAligneSurTexte Then
                        printerY = tabInfosList(indexTableau).yRowTableau + tabInfosList(indexTableau).maxHeightRowTableau
                        If tabInfosList(indexTableau).maxHeightRowTableau = 0 Then
                            printerY += decalageY
                        End If
                        If max > printerY Then
                            printerY = max
                        End If
                        tabInfosList(indexTableau).yRowTableau = printerY
                        max = printerY
                        printerX = savePrinterXAvantTableau
                    Else
                        printerX = savePrinterXAvantTableau
                        printerY = savePrinterYAvantTableau
                    End If
                    ' A row with no measured height falls back to decalageY, the wrapping height
                    ' carried from the last text run.
                    If tabInfosList(indexTableau).maxHeightRowTableau = 0 Then
                        max = decalageY
                    Else
                        max = tabInfosList(indexTableau).maxHeightRowTableau
                    End If
                    ' While measuring, the row becomes one line in h (inc_h resets max to 0);
                    ' while drawing, the cursor just moves to the next recorded slot.
                    If pourMesure Then
                        inc_h(optionsImpressionRTFActuelles.h, max)
                    Else
                        optionsImpressionRTFActuelles.h(0) = optionsImpressionRTFActuelles.h(0) + 1
                    End If
                    If max > printerY Then
                        printerY = max
                    End If
                    tabInfosList(indexTableau).yRowTableau = printerY
                    If Not pourMesure Then
                        max = 0
                    End If

                Else
                    ' Same height rule as above, but the table stays open for the next row.
                    printerY = tabInfosList(indexTableau).yRowTableau + tabInfosList(indexTableau).maxHeightRowTableau
                    If tabInfosList(indexTableau).maxHeightRowTableau = 0 Then
                        printerY += decalageY
                    End If
                    If max > printerY Then
                        printerY = max
                    End If
                    tabInfosList(indexTableau).yRowTableau = printerY
                    max = 0
                End If
                ' Makes the next text run re-read printerY from h.
                apresFinTableau = True
            ' The style number is consumed so that it is not taken as text; the style itself is
            ' not applied here.
            Case "s"
                Dim indexST As Integer = zerosivideInt(lireNombre(tmpstr))
                If optionsImpressionRTFActuelles.styles.ContainsKey(indexST) Then
                End If
            ' A font number missing from the font table falls back to font 0.
            Case "f"
                styllRTF.indexFontActuelle = zerosivideInt(lireNombre(tmpstr))
                If Not optionsImpressionRTFActuelles.listePolicesRtf.ContainsKey(styllRTF.indexFontActuelle) Then
                    styllRTF.indexFontActuelle = 0
                End If
            ' The numeric parameter is read only when one is present, so a bare \b leaves the text
            ' right after the word untouched.
            Case "b" 'gras
                ' A parameter of 0, as in \b0, clears the flag; any other parameter or a bare word
                ' sets it. i, strike and ul work the same way.
                If estNombre(tmpstr.Chars(0)) Then
                    Dim annule As String = lireNombre(tmpstr)
                    styllRTF.fontStl = If(annule = "0", styllRTF.fontStl And Not FontStyle.Bold, styllRTF.fontStl Or FontStyle.Bold)
                Else
                    styllRTF.fontStl = styllRTF.fontStl Or FontStyle.Bold
                End If
            Case "i" 'italique
                If estNombre(tmpstr.Chars(0)) Then
                    Dim annule As String = lireNombre(tmpstr)
                    styllRTF.fontStl = If(annule = "0", styllRTF.fontStl And Not FontStyle.Italic, styllRTF.fontStl Or FontStyle.Italic)
                Else
                    styllRTF.fontStl = styllRTF.fontStl Or FontStyle.Italic
                End If
            Case "strike" 'barré
                If estNombre(tmpstr.Chars(0)) Then
                    Dim annule As String = lireNombre(tmpstr)
                    styllRTF.fontStl = If(annule = "0", styllRTF.fontStl And Not FontStyle.Strikeout, styllRTF.fontStl Or FontStyle.Strikeout)
                Else
                    styllRTF.fontStl = styllRTF.fontStl Or FontStyle.Strikeout
                End If
            Case "ul"
                If estNombre(tmpstr.Chars(0)) Then
                    Dim annule As String = lireNombre(tmpstr)
                    styllRTF.fontStl = If(annule = "0", styllRTF.fontStl And Not FontStyle.Underline, styllRTF.fontStl Or FontStyle.Underline)
                Else
                    styllRTF.fontStl = styllRTF.fontStl Or FontStyle.Underline
                End If
            Case "ulnone"
                styllRTF.fontStl = styllRTF.fontStl And Not FontStyle.Underline
            ' First-line indent: stored, and also added to the pending shift that the next text
            ' run applies.
            Case "fi" 'Modificateur de position
                If estNombre(tmpstr.Chars(0)) Or (tmpstr.Chars(0) = "-") Then
                    Dim res As Integer = zerosivideInt(lireNombre(tmpstr))
                    charSettings.modifierPositionX_Fi = res
                    charSettings.modifierPositionX += res
                End If
            ' Left indent: the pending shift becomes first-line plus left indent, so
            ' "\fi-360\li720" leaves a pending shift of 360.
            Case "li" 'Modificateur de position
                If estNombre(tmpstr.Chars(0)) Or (tmpstr.Chars(0) = "-") Then
                    Dim res As Integer = zerosivideInt(lireNombre(tmpstr))
                    charSettings.modifierPositionX_Li = res
                    charSettings.modifierPositionX = charSettings.modifierPositionX_Fi + res
                End If
            ' Right indents accumulate until \pard clears them; the centring code subtracts half
            ' of this value.
            Case "ri" 'Modificateur de position
                If estNombre(tmpstr.Chars(0)) Or (tmpstr.Chars(0) = "-") Then
                    charSettings.modifierPositionX_Ri += zerosivideInt(lireNombre(tmpstr))
                End If
            ' imprRTF draws the picture after this call returns, using the group that follows.
            Case "pict" 'Image
                charSettings.sautApresImage = 0
                charSettings.afficheImage = True
            Case "qc" 'Centrer le texte
                charSettings.centerFont = True
            Case "ql" 'Gauche le texte
                charSettings.centerFont = False
            Case "qj" 'justify le texte
                charSettings.justifyFont = True
            Case "pard" 'juste utile ici pour annuler l'effet de certaines balises (modificateurs de position et tabulation)
                charSettings.justifyFont = False
                charSettings.centerFont = False
                charSettings.modifierPositionX_Fi = 0
                charSettings.modifierPositionX_Li = 0
                charSettings.modifierPositionX_Ri = 0
                styllRTF.posTabulation.Clear()
                styllRTF.tailleInterParagraphe = 0
                styllRTF.tailleInterligne = 0
                styllRTF.estMultiplePolice = False

                ' Outside tables, a new paragraph also puts the cursor back at the left edge and
                ' restarts tab counting.
                If Not estTableau Then
                    printerX = 0
                    indexTabulation = 0
                End If
            ' lireChaine removed "par", so it is put back in front; imprRTF recognises a leading
            ' "\par" as the line-break token. initialiserImpressionRTF's header replay has to skip
            ' over it, or it would read the same word forever.
            Case "par" 'Saut de ligne
                tmpstr = "\par" & tmpstr 'A voir si le paragraphe suivant doit mettre d'autres balises comme \pard
            ' Resets the style bits and restores the default font, with the same fallback to font
            ' 0 as \f.
            Case "plain" 'Annule l'effet des balises précedentes
                styllRTF.fontStl = Nothing
                styllRTF.indexFontActuelle = optionsImpressionRTFActuelles.defaultFont
                If Not optionsImpressionRTFActuelles.listePolicesRtf.ContainsKey(styllRTF.indexFontActuelle) Then
                    styllRTF.indexFontActuelle = 0
                End If
            Case "super"
                styllRTF.superScript = True
            Case "lower"
                styllRTF.lowerScript = True
            ' Jumps to the first tab stop to the right of the cursor, or moves 650 twips when none
            ' is. With stops 1440 and 2880, X 1500 goes to 2880 and X 3000 goes to 3650.
            Case "tab"
                Dim posFound As Boolean = False
                'On verifie si une tabulation a déjà été utilisée
                For i As Integer = 0 To styllRTF.posTabulation.Count - 1
                    If printerX < styllRTF.posTabulation(i) Then
                        printerX = styllRTF.posTabulation(i)
                        posFound = True
                        Exit For
                    End If
                Next i
                If Not posFound Then
                    printerX += 650
                End If
                indexTabulation = indexTabulation + 1
            ' The position is kept in twips in the order given; the \tab case scans the stops from
            ' the first.
            Case "tx" 'Indication de tabulation
                Dim posTab As Integer = lireNombre(tmpstr)
                styllRTF.posTabulation.Add(posTab)
            ' Words not handled above are handled here; the ElseIf chain is checked in order, so a
            ' word is only looked up in the discard lists after all the specific tests fail.
            Case Else
                If fontId.Contains("trftsWidth") Then
                    If estNombre(tmpstr.Chars(0)) Then
                        Dim res As String = lireNombre(tmpstr)
                    End If
                ElseIf fontId = "sa" Then 'Espace inter-paragraphe
                    ' Space after the paragraph, added to the line height at each \par.
                    Dim indexT As Integer = zerosivideInt(lireNombre(tmpstr))
                    styllRTF.tailleInterParagraphe = indexT
                ElseIf fontId = "sb" Then 'Espace inter-paragraphe
                    Dim indexT As Integer = zerosivideInt(lireNombre(tmpstr))
                    styllRTF.tailleInterParagrapheBas = indexT
                ElseIf fontId = "slmult" Then 'Interligne
                    ' Only \slmult1 switches \sl to the multiple-of-line-height meaning; any other
                    ' value switches it back.
                    Dim indexT As Integer = zerosivideInt(lireNombre(tmpstr))
                    If indexT = 1 Then
                        styllRTF.estMultiplePolice = True
                    Else
                        styllRTF.estMultiplePolice = False
                    End If
                ElseIf fontId = "sl" Then 'Interligne
                    ' Line spacing in twips; the \par break uses the larger of this value and the
                    ' font height.
                    styllRTF.tailleInterligne = zerosivideInt(lireNombre(tmpstr))
                ElseIf fontId = "brdrb" Then 'bordure inférieure
                    ' Each border word makes sure an infoBordure exists and sets trouveBordure, so
                    ' imprRTF keeps collecting until a word without border information follows.
                    If infBordure Is Nothing Then
                        infBordure = New infoBordure
                    End If
                    trouveBordure = True
                ElseIf fontId = "brdrs" Then 'bordure
                    If infBordure Is Nothing Then
                        infBordure = New infoBordure
                    End If
                    trouveBordure = True
                ElseIf fontId = "brdrw" Then 'épaisseur de bordure (en twips)
                    Dim ep As Integer = zerosivideInt(lireNombre(tmpstr))
                    If infBordure Is Nothing Then
                        infBordure = New infoBordure
                    End If
                    infBordure.epaisseurTwips = ep
                    trouveBordure = True
                ElseIf fontId = "brsp" Then 'Espacement de bordure
                    Dim sp As Integer = zerosivideInt(lireNombre(tmpstr))
                    If infBordure Is Nothing Then
                        infBordure = New infoBordure
                    End If
                    infBordure.espacementTwips = sp
                    trouveBordure = True
                ElseIf fontId = "chbrdr" Then 'Bordure autour du caractère
                    If infBordure Is Nothing Then
                        infBordure = New infoBordure
                    End If
                    infBordure.bordureDeCaracteres = True
                    trouveBordure = True
                ElseIf fontId = "trbrdrl" Then 'Bordure autour de tout le tableau
                    If infBordure Is Nothing Then
                        infBordure = New infoBordure
                    End If
                    infBordure.bordureDeTableau = True
                    trouveBordure = True
                ElseIf fontId = "trbrdrn" Then 'Bordure autour de tout le tableau
                    If infBordure Is Nothing Then
                        infBordure = New infoBordure
                    End If
                    infBordure.bordureDeTableau = True
                    trouveBordure = True
                ElseIf fontId = "trbrdrr" Then 'Bordure autour de tout le tableau
                    If infBordure Is Nothing Then
                        infBordure = New infoBordure
                    End If
                    infBordure.bordureDeTableau = True
                    trouveBordure = True
                ElseIf fontId = "trbrdrh" Then 'Bordure autour de tout le tableau
                    If infBordure Is Nothing Then
                        infBordure = New infoBordure
                    End If
                    infBordure.bordureDeTableau = True
                    trouveBordure = True
                ElseIf fontId = "clbrdrl" Then 'Bordure de la cellule
                    If infBordure Is Nothing Then
                        infBordure = New infoBordure
                    End If
                    infBordure.bordureDeCellule = True
                    trouveBordure = True
                ElseIf fontId = "clbrdrb" Then 'Bordure de la cellule
                    If infBordure Is Nothing Then
                        infBordure = New infoBordure
                    End If
                    infBordure.bordureDeCellule = True
                    trouveBordure = True
                ElseIf fontId = "clbrdrr" Then 'Bordure de la cellule
                    If infBordure Is Nothing Then
                        infBordure = New infoBordure
                    End If
                    infBordure.bordureDeCellule = True
                    trouveBordure = True
                ElseIf fontId = "clbrdrt" Then 'Bordure de la cellule
                    If infBordure Is Nothing Then
                        infBordure = New infoBordure
                    End If
                    infBordure.bordureDeCellule = True
                    trouveBordure = True
                ElseIf fontId = "shprslt" Then 'Résultats de la shape
                    Dim idx As Integer = 0
                    ' The shape result group is cut out up to its closing brace, which is left for
                    ' the caller to pop.
                    Dim balise As String = lireBalise(tmpstr, idx)
                    tmpstr = tmpstr.Substring(idx)
                ElseIf fontId = "fldrslt" Then 'Résultats de la field
                    ' sautApresImage receives the closing-brace index of the field result group
                    ' through lireBalise's ByRef position.
                    charSettings.sautApresImage = 0
                    ' When the group contains a picture, the text is cut to start at \pict and the
                    ' skip offset is reduced by the same amount, so it still points at the group's
                    ' end.
                    Dim balise As String = lireBalise(tmpstr, charSettings.sautApresImage)
                    Dim idxImage As Integer = tmpstr.IndexOf("\pict")
                    If (idxImage < balise.Length) And (idxImage >= 0) Then
                        charSettings.sautApresImage -= idxImage
                        tmpstr = tmpstr.Substring(idxImage)
                        charSettings.afficheImage = True
                    End If
                ElseIf fontId = "shp" Then
                    ' Same picture lookup as for field results; a shape without a picture is
                    ' skipped as a whole group and the offset is cleared.
                    charSettings.sautApresImage = 0
                    Dim balise As String = lireBalise(tmpstr, charSettings.sautApresImage)
                    Dim idxImage As Integer = tmpstr.IndexOf("\pict")
                    If (idxImage < balise.Length) And (idxImage >= 0) Then
                        charSettings.sautApresImage -= idxImage
                        tmpstr = tmpstr.Substring(idxImage)
                        charSettings.afficheImage = True
                    Else
                        tmpstr = tmpstr.Substring(charSettings.sautApresImage)
                        charSettings.sautApresImage = 0
                    End If
                ElseIf estTrashyInstructionAvecNombre(fontId) Then 'On supprime les paramètres au format nombre qui suivent l'instruction
                    ' The number is only read when one follows, so a discarded word right before
                    ' text does not eat it.
                    If estNombre(tmpstr.Chars(0)) Then
                        lireNombre(tmpstr)
                    End If
                ElseIf estTrashyInstructionAvecChaine(fontId) Then 'influence seulement l'affichage dans word (surlignage par exemple)
                    ' Drops only a leading number; the rest is left for the caller.
                    lireNombre(tmpstr)
                ElseIf fontId.Length = 0 Then
                    'Le cas où fontId est vide, c'est le cas par exemple après "\'" (écrire "1/4" par exemple au format rich text : "1\'bc")
                    If tmpstr.Chars(0) = "~" Or tmpstr.Chars(0) = "*" Then
                        ' An empty word means the backslash was followed by a symbol; "\~" (RTF's
                        ' non-breaking space) and "\*" are replaced by a plain space.
                        tmpstr = " " + tmpstr.Remove(0, 1)
                    Else
                        fontId = fontId
                    End If

                Else
                    ' Unknown words keep their effect-free default: only their numeric parameter
                    ' is dropped.
                    Call lireNombre(tmpstr)
                    fontId = fontId
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Appends one line slot: the new slot holds the previous slot's Y plus max, h(0) moves to it,
    ''' and max is cleared. Example: h = [1, 500] with max 240 becomes [2, 500, 740].
    ''' </summary>
    Public Shared Sub inc_h(ByRef h() As Integer, ByRef max As Integer)
        Dim tmp As Boolean = False
        ' The array is resized so that its last element is the new slot; any slots after the
        ' current one are dropped.
        ReDim Preserve h(h(0) + 1)
        h(h(0) + 1) = h(h(0)) + max
        h(0) = h(0) + 1
        max = 0
    End Sub
    ''' <summary>
    ''' Appends a measured run width to longueurPr with the same cursor-in-slot-0 layout as inc_h;
    ''' the value is narrowed to Integer.
    ''' </summary>
    Public Sub inc_longueur(ByVal longueur As Long)
        ReDim Preserve optionsImpressionRTFActuelles.longueurPr(optionsImpressionRTFActuelles.longueurPr(0) + 1)
        optionsImpressionRTFActuelles.longueurPr(optionsImpressionRTFActuelles.longueurPr(0) + 1) = CType(longueur, Integer)
        optionsImpressionRTFActuelles.longueurPr(0) = optionsImpressionRTFActuelles.longueurPr(0) + 1
    End Sub
    ''' <summary>
    ''' Runs the full measuring pass on a throwaway instance with the system default font and
    ''' returns a height read from the resulting line table.
    ''' </summary>
    Public Shared Function getHauteurTexte(ByRef graph As clImpression, ByVal textToPrint As String) As Integer

        Dim rtfPrinterTmp As New RtfPrinter
        rtfPrinterTmp.initialiserImpressionRTF(graph, textToPrint, SystemFonts.DefaultFont, True)
        Dim increment As Integer = 0
        ' initialiserImpressionRTF leaves h(0) at 1, so this scans from slot 1 to the second-last
        ' slot and keeps the last positive value.
        For i As Integer = rtfPrinterTmp.optionsImpressionRTFActuelles.h(0) To rtfPrinterTmp.optionsImpressionRTFActuelles.h.Length - 2
            If rtfPrinterTmp.optionsImpressionRTFActuelles.h(i) > 0 Then
                increment = rtfPrinterTmp.optionsImpressionRTFActuelles.h(i)
            End If
        Next i
        Return increment
    End Function
    ''' <summary>
    ''' Width in twips of a text run, corrected for the padding that GDI+ measurement adds; used to
    ''' advance printerX and to record widths for justification.
    ''' </summary>
    Public Function getLongueurTexte(ByRef graphic As clImpression, ByVal textToPrint As String) As Integer
        If (Right(textToPrint, 1) = " ") Then
        End If
        ' Measured with trailing spaces so that a run ending in a space still advances the cursor
        ' by that space.
        Dim longueur As Long = _PixelsToTwipsX(graphic.measureStringFormat(textToPrint, printerFont, 2000, New StringFormat(StringFormatFlags.MeasureTrailingSpaces)).Width)
        Dim compBlanc As Integer = 0
        For i As Integer = 0 To textToPrint.Length - 1
            If textToPrint.Chars(i) = " " Then
                compBlanc += 1
            Else
            End If
        Next i
        ' Runs no wider than one character-width estimate are returned as measured.
        If longueur > optionsImpressionRTFActuelles.styllRTF.tailleCaracterePolice Then
            If (graphic.compterLesBlancsPourLaLongueur) Then
                longueur = CType(longueur - (optionsImpressionRTFActuelles.styllRTF.tailleCaracterePolice * 0.09 * (textToPrint.Length - (compBlanc / 2))), Integer)
            Else
                longueur = CType(longueur - (optionsImpressionRTFActuelles.styllRTF.tailleCaracterePolice * 0.065 * 595 / 842 * (textToPrint.Length - (compBlanc / 2))), Integer)
            End If
            ' Example with the flag set: width 2000, estimate 60, 10 characters of which 2 are
            ' spaces gives 2000 - 60 * 0.09 * 9 = 1951, then 1891. Spaces count as half a
            ' character.
            longueur = CType(longueur - optionsImpressionRTFActuelles.styllRTF.tailleCaracterePolice, Integer)
        End If
        Return CType(longueur, Integer)
    End Function
    ''' <summary>
    ''' Decodes a \pict group into an Image: size and scale words are read first, then the hex data
    ''' after them is turned into bytes. Returns Nothing when the hex cannot be parsed; indexImage
    ''' receives the \bliptag value.
    ''' </summary>
    Public Shared Function getImageFromString(ByRef strImage As String, ByRef indexImage As String, ByRef width As Single, ByRef height As Single) As Image
        Dim DpiX As Single = 96
        Dim DpiY As Single = 96
        Dim widthTmp As Single = 0
        Dim heightTmp As Single = 0
        Dim scaleX As Single = 100.0F
        Dim scaleY As Single = 100.0F
        Dim str As String = strImage
        Dim idx As Integer = str.IndexOf("\")
        ' Each pass consumes one control word and its number; only the size, scale and tag words
        ' are kept, and afterwards str holds the text after the last backslash.
        While (idx >= 0)
            str = str.Substring(idx + 1)
            Dim nameTmp As String = lireChaine(str)
            If nameTmp = "picw" Then
                widthTmp = lireNombre(str)
            ElseIf nameTmp = "pich" Then
                heightTmp = lireNombre(str)
            End If
            If nameTmp = "picwgoal" Then
                Dim n As String = lireNombre(str)
            End If
            If nameTmp = "pichgoal" Then
                Dim n As String = lireNombre(str)
            End If
            If nameTmp = "blipupi" Then
                Dim n As String = lireNombre(str)
            End If
            If nameTmp = "bliptag" Then
                indexImage = lireNombre(str)
            End If
            If nameTmp = "picscalex" Then
                scaleX = lireNombre(str)
            End If
            If nameTmp = "picscaley" Then
                scaleY = lireNombre(str)
            End If
            idx = str.IndexOf("\")
        End While
        ' Scale values are percentages, so \picw5080 with \picscalex50 gives 2540.
        widthTmp = widthTmp * scaleX / 100.0F
        heightTmp = heightTmp * scaleY / 100.0F

        Dim strImageWmf As String = ""
        ' A '}' within the first 100 characters ends a nested group still in front of the data,
        ' and the data starts after it; otherwise only the delimiter character is skipped.
        Dim indexT As Integer = str.IndexOf("}")
        If indexT >= 0 And indexT < 100 Then
            strImageWmf = str.Substring(indexT + 1)
        Else
            strImageWmf = str.Substring(1)
        End If

        ' The data may start on a new line after the last control word.
        If strImageWmf.Chars(0) = Chr(10) Then
            strImageWmf = strImageWmf.Substring(1)
        End If
        strImageWmf = strImageWmf.ToUpper
        strImageWmf = strImageWmf.Replace(vbCrLf, "")
        '// Pour que les espaces soit ignorée en mode dit "trim"
        strImageWmf = strImageWmf.Trim
        If (strImageWmf.Chars(strImageWmf.Length - 1) = "}") Then
            strImageWmf = strImageWmf.Substring(0, (strImageWmf.Length - 1))
        End If

        ' The byte array is sized from the string length before whitespace is skipped.
        Dim tabByteImg(CType((((strImageWmf.Length / 2)) - 1), Integer)) As Byte
        ' create 2 character buffer
        Dim sb As StringBuilder = New StringBuilder(2)
        Dim count As Integer = 0
        ' Any character that is not a hex digit throws inside Convert.ToByte; the method then
        ' returns Nothing instead of an image.
        Try
            For i As Integer = 0 To strImageWmf.Length - 1
                ' skip whitespace
                If Char.IsWhiteSpace(strImageWmf.Chars(i)) Then
                    Continue For
                End If
                ' append next character
                sb.Append(strImageWmf.Chars(i))
                ' convert to byte after 2 characters, and reset buffer
                If sb.Length = 2 Then
                    ' Two hex digits per byte, e.g. "FF" gives 255.
                    tabByteImg(count) = System.Convert.ToByte(sb.Chars(0) & sb.Chars(1), 16)
                    count = count + 1
                    sb.Remove(0, 2)
                End If
            Next
        Catch e As Exception
            Return Nothing
        End Try
        ' Image.FromStream works out the picture format from the bytes themselves.
        Dim ms As MemoryStream = New MemoryStream(tabByteImg)
        Dim result As Image = Image.FromStream(ms)

        ' Size in pixels at 96 DPI: a picture width of 2540 gives 96 pixels.
        width = DpiX * (widthTmp / 2540.0F)
        height = DpiY * (heightTmp / 2540.0F)
        Dim rect As Rectangle = New Rectangle(0, 0, CType(width, Integer), CType(height, Integer))
        Return result
    End Function
    ''' <summary>
    ''' Draws the picture at the cursor (only when not measuring), then moves down by its height and
    ''' right by its width, so measuring and drawing advance the layout identically.
    ''' </summary>
    Public Sub imprImage(ByRef graphic As clImpression, ByRef strImage As String, ByVal pourmesure As Boolean)
        Dim widthImage As Single, heightImage As Single
        Dim indexImage As String = ""
        Dim image As Image = getImageFromString(strImage, indexImage, widthImage, heightImage)
        If Not pourmesure Then
            Try
                Dim rectangle As RectangleF = graphic.getBounds()
                ' X is offset by the surface's left bound; Y is made page-relative by subtracting
                ' decalagePageY.
                graphic.drawImage(image, _TwipsToPixelsX(printerX) + graphic.getBounds().Left, _TwipsToPixelsY(printerY - optionsImpressionRTFActuelles.decalagePageY), widthImage, heightImage)
            Catch ex As Exception
                teleservices_librairie.afficherPopUp(ex.Message, PopupErreurType.Erreur, "")
            End Try
        End If
        ' The line break comes first and resets X to the indent; the image width is then added on
        ' top of it.
        sautDeLigne(_PixelsToTwipsY(heightImage), pourmesure, 0, printerFont)
        printerX = printerX + _PixelsToTwipsX(widthImage)

    End Sub
    ''' <summary>
    ''' Deep copy, including a new tab-stop list, so that changes inside a brace group do not leak
    ''' into the enclosing style on the stack.
    ''' </summary>
    Public Function cloneStyle(ByRef stylInput As RtfPrinter.styleRTF) As styleRTF
        Dim stylOutput As New RtfPrinter.styleRTF
        stylOutput.indexFontActuelle = stylInput.indexFontActuelle
        stylOutput.nomPolice = stylInput.nomPolice
        stylOutput.tailleCaracterePolice = stylInput.tailleCaracterePolice
        stylOutput.taillePolice = stylInput.taillePolice
        stylOutput.fontFamily = stylInput.fontFamily
        stylOutput.fontWidth = stylInput.fontWidth
        stylOutput.fontUnder = stylInput.fontUnder
        stylOutput.fontItalic = stylInput.fontItalic
        stylOutput.fontBold = stylInput.fontBold
        stylOutput.fontStrike = stylInput.fontStrike
        stylOutput.fontShadow = stylInput.fontShadow
        stylOutput.fontStl = stylInput.fontStl
        stylOutput.fontColor = stylInput.fontColor
        stylOutput.fontColorTmp = stylInput.fontColorTmp
        stylOutput.superScript = stylInput.superScript
        stylOutput.lowerScript = stylInput.lowerScript
        stylOutput.tailleInterligne = stylInput.tailleInterligne
        stylOutput.estMultiplePolice = stylInput.estMultiplePolice
        stylOutput.tailleInterParagraphe = stylInput.tailleInterParagraphe
        stylOutput.tailleInterParagrapheBas = stylInput.tailleInterParagrapheBas
        For i As Integer = 0 To stylInput.posTabulation.Count - 1
            stylOutput.posTabulation.Add(stylInput.posTabulation(i))
        Next
        Return stylOutput
    End Function
    ''' <summary>
    ''' Set by getFontModification whenever the current word carried border information; imprRTF
    ''' clears it before each word.
    ''' </summary>
    Public trouveBordure As Boolean = False
    ''' <summary>
    ''' Border information collected since the last plain word; drawn and cleared by imprRTF when a
    ''' plain word follows.
    ''' </summary>
    Public infBordure As infoBordure = Nothing
    ''' <summary>
    ''' Moves the cursor to the next line, inside or outside a table. hauteurTexte only matters in
    ''' tables and while measuring; when drawing outside a table, the Y of the next line comes from
    ''' h.
    ''' </summary>
    Public Sub sautDeLigne(ByVal hauteurTexte As Single, ByVal pourMesure As Boolean, ByRef max As Integer, ByRef oldPrinterFont As Font)
        ' Inside a cell, the tallest line is tracked so that the row height can be computed at
        ' \cell.
        If estTableau Then

            Dim f As Single = hauteurTexte
            ' While measuring, the extra height is accumulated separately for the row; while
            ' drawing, it becomes max, which is added to printerY below.
            If max < f Then
                If pourMesure Then
                    ajouteHauteurPourMesureTableau += f
                Else
                    max = f
                End If
            End If
            decalageHauteurFont = 0
            baseHauteurFont = printerFont.Height
            ' Back to the current cell's left edge plus the paragraph indents.
            printerX = tabInfosList(indexTableau).xCellTableau
            If alignementTexte = TextAlign.VerticalLeft Or alignementTexte = TextAlign.VerticalRight Then
            Else
                printerX = printerX + optionsImpressionRTFActuelles.charSettings.modifierPositionX_Li + optionsImpressionRTFActuelles.charSettings.modifierPositionX_Fi
            End If
            ' In measuring mode max was left unchanged above, so Y moves only by what max already
            ' held.
            printerY += max
            max = 0
        Else
            ' Measuring appends the line's height to h; drawing moves the cursor to the next
            ' recorded slot and asks the next run to re-read printerY from it.
            If pourMesure Then
                max += hauteurTexte
                Call inc_h(optionsImpressionRTFActuelles.h, max)
            Else
                ' A slot index past the end of h is caught by imprRTF's exhaustion checks, which
                ' stop drawing.
                optionsImpressionRTFActuelles.h(0) = optionsImpressionRTFActuelles.h(0) + 1
                initPrinterY = False
                oldPrinterFont = printerFont
            End If
            decalageHauteurFont = 0
            baseHauteurFont = printerFont.Height
            If alignementTexte = TextAlign.VerticalLeft Or alignementTexte = TextAlign.VerticalRight Then
            Else
                ' The new line starts at the left plus first-line indent, clamped to 0 below.
                printerX = optionsImpressionRTFActuelles.charSettings.modifierPositionX_Li + optionsImpressionRTFActuelles.charSettings.modifierPositionX_Fi
            End If
            If (printerX < 0) Then
                printerX = 0
            End If
            indexTabulation = 0
        End If
        ' Pending indentation is not carried over to the new line.
        optionsImpressionRTFActuelles.charSettings.modifierPositionX = 0
    End Sub

    ''' <summary>
    ''' Removes repeated font-selection words from texteEntete between pos and posFin, shifting both
    ''' positions back by the number of characters removed. The list is cleared at each \par.
    ''' </summary>
    Public Shared Sub supprimerBalisesRedondantesLoc(ByRef texteEntete As String, ByRef pos As Integer, ByRef posFin As Integer)
        If pos = posFin Then
            Exit Sub
        End If
        listeBalises.Clear()
        Dim strTmp As String = ""
        If posFin < 0 Then
            strTmp = texteEntete.Substring(pos + 1)
        Else
            strTmp = texteEntete.Substring(pos + 1, posFin - pos - 1)
        End If
        ' Each piece after a split on '\' is one control word with its parameter and any text
        ' after it.
        Dim tabStrTmp() As String = strTmp.Split("\")
        For i As Integer = 0 To tabStrTmp.Length - 1
            If tabStrTmp(i).Length > 0 Then
                Dim balise As String = lireChaineBalise(tabStrTmp(i))
                ' \cell is neither recorded nor removed.
                If balise = "cell" Then
                ElseIf balise = "par" Then
                    listeBalises.Clear()
                Else
                    ' Only an f or af word ever enters the list, so only a repeat of the last font
                    ' selection is removed.
                    If listeBalises.Contains(balise) Then
                        ' When the word is followed by its delimiting space and the text before it
                        ' is not a control word (or is a \' hex escape), the space is removed too;
                        ' otherwise the space is kept as the delimiter of the preceding word.
                        If texteEntete(pos + 1 + balise.Length + 1) = " " Then
                            Dim baliseInverse As String = lireChaineInverse(texteEntete, pos)
                            If (Not baliseInverse.Contains("\")) Or (baliseInverse.Contains("'\")) Then
                                texteEntete = texteEntete.Remove(pos + 1, balise.Length + 2)
                                ' pos is moved back by the removed length so the loop's advance
                                ' below lands on the same text.
                                pos = pos - balise.Length - 2
                                posFin = posFin - balise.Length - 2
                            Else
                                texteEntete = texteEntete.Remove(pos + 1, balise.Length + 1)
                                pos = pos - balise.Length - 1
                                posFin = posFin - balise.Length - 1
                            End If
                        Else
                            texteEntete = texteEntete.Remove(pos + 1, balise.Length + 1)
                            pos = pos - balise.Length - 1
                            posFin = posFin - balise.Length - 1
                        End If
                    Else
                        ' A new font word replaces the list's content, so the list holds at most
                        ' that one word.
                        Dim balTmp As String = balise
                        Select Case lireChaine(balTmp)
                            Case "f", "af"
                                Dim found As Boolean = False
                                For j As Int16 = 0 To listeBalises.Count - 1
                                    balTmp = listeBalises.Item(j)
                                    Dim baliseActuelle As String = lireChaine(balTmp)
                                    If baliseActuelle = "f" Or baliseActuelle = "af" Then
                                        listeBalises(j) = balise
                                        Exit For
                                    End If
                                Next
                                If Not found Then
                                    listeBalises.Clear()
                                    listeBalises.Add(balise)
                                End If

                        End Select
                    End If
                End If
                ' Advances pos past this piece and its backslash, stepping back one when the next
                ' character is itself a backslash.
                pos = pos + tabStrTmp(i).Length + 1
                If texteEntete.Length > pos Then
                    If texteEntete(pos) = "\" Then
                        pos -= 1
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Applies supprimerBalisesRedondantesLoc to each brace group in turn: the text before a nested
    ''' '{' is cleaned, the nested group is handled recursively, and the scan continues after it.
    ''' pos ends on the group's closing brace.
    ''' </summary>
    Public Shared Sub supprimerBalisesRedondantes(ByRef texteEntete As String, ByRef pos As Integer)
        Dim indexFin As Integer = texteEntete.IndexOf("}", pos + 1)
        Dim indexDebutFinOuvre As Integer = texteEntete.IndexOf("{", pos + 1)
        Dim keepPos As Integer = pos
        ' Continues while the next '{' comes before the current group's '}'.
        While (indexDebutFinOuvre > 0) And (indexDebutFinOuvre < indexFin)
            Dim tmpPos As Integer = keepPos
            Call supprimerBalisesRedondantesLoc(texteEntete, keepPos, indexDebutFinOuvre)
            ' Stops when a cleaning pass did not move keepPos.
            If tmpPos = keepPos Then
                Exit While
            Else
                Call supprimerBalisesRedondantes(texteEntete, indexDebutFinOuvre)
                If indexDebutFinOuvre = -1 Then
                    pos = indexFin
                    Exit Sub
                End If
                indexFin = texteEntete.IndexOf("}", indexDebutFinOuvre + 1)
                Dim indexDebutFinOuvre2 As Integer = texteEntete.IndexOf("{", indexDebutFinOuvre + 1)
                pos = indexDebutFinOuvre
                keepPos = indexDebutFinOuvre
                If indexDebutFinOuvre2 > indexDebutFinOuvre Then
                    indexDebutFinOuvre = indexDebutFinOuvre2
                End If
            End If
        End While
        ' Finally cleans the text after the last nested group up to the closing brace.
        Call supprimerBalisesRedondantesLoc(texteEntete, pos, indexFin)
        pos = indexFin
    End Sub
    ''' <summary>
    ''' Reads backwards from pos and collects characters in reverse order until a backslash
    ''' (included) or a space or '{' (excluded). For text ending in "\f1" it gives "1f\"; callers
    ''' only test it for '\' (a control word) or "'\" (a reversed \' hex escape).
    ''' </summary>
    Public Shared Function lireChaineInverse(ByVal str As String, ByVal pos As Integer) As String
        Dim res As String = ""
        For i As Integer = pos To 0 Step -1
            If str.Chars(i) = "\" Then
                res = res + str.Chars(i)
                Exit For
            Else
                If (str.Chars(i) = " ") Or (str.Chars(i) = "{") Then
                    Exit For
                Else
                    res = res + str.Chars(i)
                End If
            End If
        Next
        lireChaineInverse = res
    End Function
    ''' <summary>
    ''' Removes every occurrence of a literal tag after index 0. With avecNombre, the digits after
    ''' the tag are removed too, and occurrences without digits are left alone: with "\af",
    ''' "\af31505" goes but "\afs24" stays.
    ''' </summary>
    Public Shared Sub supprimeBaliseSuperflue(ByRef rtfTexte As String, ByVal balise As String,
                                              Optional ByVal avecNombre As Boolean = False)
        Dim idx As Integer = 0
        Dim idx2 As Integer = rtfTexte.IndexOf(balise, idx)
        ' An occurrence at index 0 is not matched because the loop requires idx2 > 0.
        While idx2 > 0
            Dim balInv As String = ""
            balInv = lireChaineInverse(rtfTexte, idx2 - 1)
            Dim length As Int16 = 0
            length = balise.Length
            ' The numeric tail is only read when at least 20 characters follow the tag.
            If avecNombre Then
                If rtfTexte.Length > idx2 + length + 20 Then
                    Dim str2 As String = rtfTexte.Substring(idx2 + length, 20)

                    Dim nb2 As String = lireNombre(str2)
                    If nb2.Length = 0 Then
                        idx = idx2
                        idx2 = rtfTexte.IndexOf(balise, idx2 + length)
                        Continue While
                    End If
                    length += nb2.Length
                End If
            End If
            ' The delimiting space is removed only when the text before the tag is not a control
            ' word, or is a \' escape that needs no delimiter; after a word such as "\b" the space
            ' stays so that "\b" remains delimited.
            If ((Not balInv.Contains("\")) Or (balInv.Contains("'\"))) And rtfTexte.Chars(idx2 + length) = " " Then
                length += 1
            End If
            rtfTexte = rtfTexte.Remove(idx2, length)
            idx = idx2
            ' The search resumes at the removal point because the next text has shifted into it.
            idx2 = rtfTexte.IndexOf(balise, idx2)
        End While

    End Sub

    ''' <summary>
    ''' Re-encodes each embedded picture group at the given pixel format and swaps it in when the
    ''' new text is not longer. Pictures inside a \shprslt or \nonshppict group are cut out without
    ''' any replacement.
    ''' </summary>
    Public Shared Sub reduireImages(ByRef rtfTexte As String, ByVal qualite As System.Drawing.Imaging.PixelFormat)
        Dim idx As Integer = 0
        Dim idx2 As Integer = rtfTexte.IndexOf("\pict")
        If idx2 < 0 Then
            Exit Sub
        End If
        Dim idx3 As Integer = rtfTexte.IndexOf("\shprslt")
        Dim idx3Bis As Integer
        Dim balInv2 As String
        Dim idx6 As Integer = -1
        ' Each tracked group's end (idx3Bis, idx4Bis) and any \shptxt or \shppict in it are found
        ' first, so that a picture can be tested for lying inside the group.
        If idx3 >= 0 Then
            idx3Bis = idx3
            balInv2 = lireBalise(rtfTexte, idx3Bis)
            idx6 = rtfTexte.IndexOf("\shptxt", idx3)
        End If
        Dim idx4 As Integer = rtfTexte.IndexOf("\nonshppict")
        Dim idx4Bis As Integer
        Dim balInv3 As String
        Dim idx7 As Integer = -1
        If idx4 >= 0 Then
            idx4Bis = idx4
            balInv3 = lireBalise(rtfTexte, idx4Bis)
            idx7 = rtfTexte.IndexOf("\shppict", idx4)
        End If
        Dim idx5 As Integer = idx2
        Dim listeImage As New Dictionary(Of String, posImage)
        ' One iteration per \pict; idx5 keeps the position of the current \pict for the
        ' containment tests.
        While idx2 >= 0
            ' Steps back to the '{' that opens the picture group, allowing one space between them;
            ' this reads idx2 - 2, so the picture must not sit at the very start of the text.
            If rtfTexte.Chars(idx2 - 1) = "{" Then
                idx2 = idx2 - 1
            ElseIf rtfTexte.Chars(idx2 - 1) = " " And rtfTexte.Chars(idx2 - 2) = "{" Then
                idx2 = idx2 - 2
            End If
            ' Returns the whole group and moves idx2 to its closing brace.
            Dim rtfTexteTmp As String = lireBalise(rtfTexte, idx2)
            Dim longueur As Integer = rtfTexteTmp.Length
            Dim traiteImage As Boolean = False
            Dim traiteNonImage As Boolean = False
            ' The picture is inside a \shprslt group when that group starts before it and ends
            ' after it and no \shptxt lies in between.
            If idx3 > -1 And idx3 < idx5 And idx3Bis > idx5 And (idx6 = -1 Or idx6 > idx5) Then
                traiteImage = True
            End If
            If idx4 > -1 And idx4 < idx5 And idx4Bis > idx5 And (idx7 = -1 Or idx7 > idx5) Then
                traiteNonImage = True
            End If
            Dim strIndex As String = ""
            Dim width As Single, height As Single
            Dim image As Image
            ' The image is redrawn into a bitmap at its computed size and then cloned at the
            ' requested pixel format.
            If Not traiteImage And Not traiteNonImage Then
                Dim imageLue As Image = getImageFromString(rtfTexteTmp, strIndex, width, height)
                Dim bitmap1 As Bitmap = New Bitmap(imageLue, CType(width, Integer), CType(height, Integer))
                Dim bitmap2 As Bitmap = bitmap1.Clone(New Rectangle(0, 0, bitmap1.Width, bitmap1.Height), qualite)
                imageLue.Dispose()
                bitmap1.Dispose()
                image = bitmap2
            End If
            ' The group is removed in every case; only pictures outside the tracked groups get
            ' text put back.
            rtfTexte = rtfTexte.Remove(idx2 - longueur + 1, longueur)
            idx2 = idx2 - longueur + 1
            If Not traiteImage And Not traiteNonImage Then
                If listeImage.ContainsKey(strIndex) Then
                Else
                    Dim strImage As String = ePrescription.InsertWmfImage(image, width, height)
                    ' The original group is put back when the re-encoded text from
                    ' ePrescription.InsertWmfImage would be longer.
                    If strImage.Length > rtfTexteTmp.Length Then
                        rtfTexte = rtfTexte.Insert(idx2, rtfTexteTmp)
                        idx2 = idx2 + rtfTexteTmp.Length
                    Else
                        rtfTexte = rtfTexte.Insert(idx2, strImage)
                        idx2 = idx2 + strImage.Length
                    End If
                End If
                image.Dispose()
            End If
            idx += 1
            ' Finds the next \shprslt group that actually contains a \pict, so that the
            ' containment test applies to the next picture.
            idx3 = rtfTexte.IndexOf("\shprslt", idx2)
            Dim idx3TempPrede As Integer = idx3
            While idx3TempPrede > -1
                idx3 = idx3TempPrede
                idx3Bis = idx3
                balInv2 = lireBalise(rtfTexte, idx3Bis)
                Dim idxActuel As Integer = idx3
                Dim baliseRestePourTest As String = lireBalise(rtfTexte, idxActuel)
                Dim idxTestPicture As Integer = baliseRestePourTest.IndexOf("\pict")
                If idxTestPicture >= 0 Then
                    Exit While
                End If
                idx3TempPrede = rtfTexte.IndexOf("\shprslt", idx3 + 1)
            End While
            ' The same search for the next \nonshppict group that contains a \pict.
            idx4 = rtfTexte.IndexOf("\nonshppict", idx2)
            Dim idxTempPrede As Integer = idx4
            While idxTempPrede > -1
                idx4 = idxTempPrede
                idx4Bis = idx4
                balInv3 = lireBalise(rtfTexte, idx4Bis)
                Dim idxActuel As Integer = idx4
                Dim baliseRestePourTest As String = lireBalise(rtfTexte, idxActuel)
                Dim idxTestPicture As Integer = baliseRestePourTest.IndexOf("\pict")
                If idxTestPicture >= 0 Then
                    Exit While
                Else
                End If
                idxTempPrede = rtfTexte.IndexOf("\nonshppict", idx4 + 1)
            End While
            idx6 = rtfTexte.IndexOf("\shptxt", idx2)
            idx7 = rtfTexte.IndexOf("\shppict", idx2)
            idx2 = rtfTexte.IndexOf("\pict", idx2)
            idx5 = idx2
        End While


    End Sub

    ''' <summary>
    ''' Cleans the RTF before it is parsed: pictures first, then fixed tags such as language and
    ''' font-family sequences, and for printing every numbered \af. The ByRef helpers update the
    ''' local copy, so the caller's string is unchanged and the result is returned.
    ''' </summary>
    Public Shared Function nettoyerRTF(ByVal rtfTexte As String, Optional ByVal pourImpression As Boolean = False) As String
        ' Pictures are handled first so that the tag removals below also apply to the re-encoded
        ' picture groups.
        Call reduireImages(rtfTexte, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Call supprimeBaliseSuperflue(rtfTexte, "\lang1036")
        Call supprimeBaliseSuperflue(rtfTexte, "\lang3084")
        Call supprimeBaliseSuperflue(rtfTexte, "\langnp3084")
        Call supprimeBaliseSuperflue(rtfTexte, "\langfe1036")
        Call supprimeBaliseSuperflue(rtfTexte, "\af31505\f31505")
        Call supprimeBaliseSuperflue(rtfTexte, "\fswiss\fcharset0\fprq2")
        Call supprimeBaliseSuperflue(rtfTexte, "\froman\fcharset0\fprq2")
        Call supprimeBaliseSuperflue(rtfTexte, "\fnil\fcharset0\fprq0")
        Call supprimeBaliseSuperflue(rtfTexte, "\trbrdrv", False)
        Call supprimeBaliseSuperflue(rtfTexte, "\nonshppict")
        If pourImpression Then
            ' Only while printing, because the numbered \af tags are stripped without looking at
            ' context.
            Call supprimeBaliseSuperflue(rtfTexte, "\af", True)
        End If
        ' An empty \nonesttables paragraph would otherwise print as a blank line.
        rtfTexte = rtfTexte.Replace("{\nonesttables" & vbCrLf & "\par }", "")
        rtfTexte = rtfTexte.Replace("\~", " ")
        ' For one particular application name, \line becomes a real line break, which imprRTF then
        ' splits on instead of \par.
        If nomApplication.ToUpper = "TELTAREX" Then
            rtfTexte = rtfTexte.Replace("\line", vbCrLf)
        End If
        Return rtfTexte
    End Function
    ''' <summary>
    ''' Maps ASCII digits and letters to the entries of the subscript tables; upper and lower case
    ''' map alike, and every other character is dropped. "H2O" gives letter entry 7, digit entry 2
    ''' and letter entry 14.
    ''' </summary>
    Public Shared Function toLowerscript(ByVal str As String) As String
        Dim lowerscriptStr As String = ""
        ' Encoding.ASCII turns non-ASCII characters into '?', which falls outside the ranges below
        ' and is dropped.
        Dim strTab() As Byte = System.Text.Encoding.ASCII.GetBytes(str)
        For i As Integer = 0 To strTab.Length - 1
            Dim c As Integer = strTab(i)
            ' 48 to 57 are '0' to '9', 65 to 90 'A' to 'Z', and 97 to 122 'a' to 'z'.
            If c >= 48 And c <= 57 Then
                lowerscriptStr += lowerscriptNbr(c - 48)
            ElseIf c >= 65 And c <= 90 Then
                lowerscriptStr += lowerscriptChr(c - 65)
            ElseIf c >= 97 And c <= 122 Then
                lowerscriptStr += lowerscriptChr(c - 97)
            End If
        Next i
        Return lowerscriptStr
    End Function
    ''' <summary>
    ''' Same mapping as toLowerscript, using the superscript tables.
    ''' </summary>
    Public Shared Function toSuperscript(ByVal str As String) As String
        Dim superscriptStr As String = ""
        Dim strTab() As Byte = System.Text.Encoding.ASCII.GetBytes(str)
        For i As Integer = 0 To strTab.Length - 1
            Dim c As Integer = strTab(i)
            If c >= 48 And c <= 57 Then
                superscriptStr += superscriptNbr(c - 48)
            ElseIf c >= 65 And c <= 90 Then
                superscriptStr += superscriptChr(c - 65)
            ElseIf c >= 97 And c <= 122 Then
                superscriptStr += superscriptChr(c - 97)
            End If
        Next i
        Return superscriptStr
    End Function
    ''' <summary>
    ''' Reverse of toLowerscript: each character is looked up in the digit table, then in the letter
    ''' table; matches come back as a digit or a lowercase letter, and unmatched characters are
    ''' dropped.
    ''' </summary>
    Public Shared Function LowerscriptToNormal(ByVal str As String) As String
        Dim res As String = ""
        For i As Integer = 0 To str.Length - 1

            ' Digit entry j maps back to Chr(48 + j); letter entry j maps back to Chr(97 + j).
            For j As Int16 = 0 To lowerscriptNbr.Length - 1
                If lowerscriptNbr(j) = str.Chars(i) Then
                    res += Chr(48 + j)
                    Exit For
                End If
            Next
            For j As Int16 = 0 To lowerscriptChr.Length - 1
                If lowerscriptChr(j) = str.Chars(i) Then
                    res += Chr(97 + j)
                    Exit For
                End If
            Next
        Next
        Return res
    End Function
    ''' <summary>
    ''' Same reverse lookup against the superscript tables.
    ''' </summary>
    Public Shared Function SuperscriptToNormal(ByVal str As String) As String
        Dim res As String = ""
        For i As Integer = 0 To str.Length - 1

            For j As Int16 = 0 To superscriptNbr.Length - 1
                If superscriptNbr(j) = str.Chars(i) Then
                    res += Chr(48 + j)
                    Exit For
                End If
            Next
            For j As Int16 = 0 To superscriptChr.Length - 1
                If superscriptChr(j) = str.Chars(i) Then
                    res += Chr(97 + j)
                    Exit For
                End If
            Next
        Next
        Return res
    End Function
    ''' <summary>
    ''' State of the current rendering, created by initialiserImpressionRTF and shared by all the
    ''' instance methods.
    ''' </summary>
    Public optionsImpressionRTFActuelles As optionsImpressionRTF
    ''' <summary>
    ''' Set at a page break so that the next call resumes on the restored text without reading a
    ''' control word first.
    ''' </summary>
    Dim ignoreFontModification As Boolean = False
    ''' <summary>
    ''' Current cell text alignment, set by the \clvertal* and \cltxtbrl words.
    ''' </summary>
    Dim alignementTexte As TextAlign = TextAlign.Top
    ''' <summary>
    ''' Main rendering loop, once per call: it alternates between handling one control word through
    ''' getFontModification and handling the plain text before the next backslash or brace. With
    ''' pourMesure True it records line positions and widths; otherwise it draws one page from the
    ''' recorded positions and stops when the page is full. It recurses into itself for headers and
    ''' footers.
    ''' </summary>
    Public Sub imprRTF(ByRef graphic As clImpression, ByRef default_font As Font, ByVal pourMesure As Boolean)
        Dim posDebutBalise As Integer = -1
        Dim posBalise As Integer
        Dim strCaractere As String = ""
        Dim decalageY As Integer = 0
        Dim depassementPage As Boolean = False
        ' The first measuring call seeds slot 1 with the starting Y.
        If optionsImpressionRTFActuelles.h(0) = 0 Then
            max = 0
            optionsImpressionRTFActuelles.h(0) = 1
            ReDim Preserve optionsImpressionRTFActuelles.h(1)
            optionsImpressionRTFActuelles.h(1) = printerY 'initialToutTexteDuhaut
        End If
        initPrinterY = False
        apresFinTableau = False
        Dim oldPrinterFont As Font = default_font
        decalageHauteurFont = 0
        printerFont = default_font
        baseHauteurFont = printerFont.Height
        ' Whether the body contains a header or a table decides how line breaks are treated for
        ' the special application name below.
        Dim bufferIndexDebutEntete As Integer = optionsImpressionRTFActuelles.texteEntete.IndexOf("\header")
        Dim indexDebutTableau As Integer = optionsImpressionRTFActuelles.texteEntete.IndexOf("\trowd")

        ' The base style for this call is pushed as a clone, so that the pops at closing braces
        ' never remove the caller's style.
        Dim styllRTFTmp As styleRTF = cloneStyle(optionsImpressionRTFActuelles.styllRTF)
        optionsImpressionRTFActuelles.listeStyllRTF.Add(styllRTFTmp)
        optionsImpressionRTFActuelles.styllRTF = styllRTFTmp
        optionsImpressionRTFActuelles.defaultFontFt = default_font
        optionsImpressionRTFActuelles.texteCentre = ""
        ' The first drawing call after a measuring pass resets the table stack to a single fresh
        ' entry.
        If pourMesure Then
            EtaitEnModeMesure = True
        Else
            If EtaitEnModeMesure Then
                tabInfosList.Clear()
                indexTableau = 0
                niveauImbricationTableau = 0
                Dim infosTableauTmp As New infosTableau
                tabInfosList.Add(infosTableauTmp)
                EtaitEnModeMesure = False
            End If
        End If
        ' posDebutBalise is where the previous pass stopped: on a '}', a backslash or the start of
        ' text. -1 means this is the first pass.
        While optionsImpressionRTFActuelles.texteEntete.Length > 0

            ' A '}' pops the group's style; a backslash is stepped over so that
            ' getFontModification starts on the word's letters; any other character is kept as
            ' text.
            If posDebutBalise >= 0 Then
                strCaractere = optionsImpressionRTFActuelles.texteEntete.Chars(posDebutBalise)
                ' The stack is popped even when it becomes empty; the current style is then left
                ' as it was.
                If strCaractere = "}" Then
                    optionsImpressionRTFActuelles.texteEntete = optionsImpressionRTFActuelles.texteEntete.Substring(posDebutBalise + 1)
                    optionsImpressionRTFActuelles.listeStyllRTF.RemoveAt(optionsImpressionRTFActuelles.listeStyllRTF.Count - 1)
                    If optionsImpressionRTFActuelles.listeStyllRTF.Count > 0 Then
                        optionsImpressionRTFActuelles.styllRTF = optionsImpressionRTFActuelles.listeStyllRTF(optionsImpressionRTFActuelles.listeStyllRTF.Count - 1)
                    End If
                ElseIf strCaractere = "\" Or strCaractere = "" Then
                    ' The "" case covers the first pass, when no delimiter has been read yet.
                    optionsImpressionRTFActuelles.texteEntete = optionsImpressionRTFActuelles.texteEntete.Substring(posDebutBalise + 1)
                Else
                    optionsImpressionRTFActuelles.texteEntete = optionsImpressionRTFActuelles.texteEntete.Substring(posDebutBalise)
                End If
            End If
            ' After a page break, the restored text starts with plain text, so no control word is
            ' read on the first pass.
            If ignoreFontModification Then
                ignoreFontModification = False
            ElseIf strCaractere = "\" Or strCaractere = "" Then
                trouveBordure = False
                Call getFontModification(pourMesure, optionsImpressionRTFActuelles.texteEntete, optionsImpressionRTFActuelles.styllRTF, optionsImpressionRTFActuelles.charSettings, graphic, max, decalageY)
                ' A rule is drawn once border words have been collected and the current word is
                ' not a border word; character, table and cell borders are not drawn here.
                If (Not trouveBordure) And (Not (infBordure Is Nothing)) Then
                    If Not pourMesure Then
                        If infBordure.bordureDeCaracteres Then
                        ElseIf infBordure.bordureDeTableau Then 'Hors de la récursion sur les séparations du tableau
                        ElseIf infBordure.bordureDeCellule Then 'Bordures autour des cellules du tableau
                        Else
                            graphic.drawLine(optionsImpressionRTFActuelles.styllRTF.fontColor, _
                                             CType(_TwipsToPixelsY(infBordure.epaisseurTwips), Integer), _
                                             0, _
                                             CType(_TwipsToPixelsY(printerY - optionsImpressionRTFActuelles.decalagePageY), Single), _
                                             graphic.getTotalSize.Width, _
                                             CType(_TwipsToPixelsY(printerY - optionsImpressionRTFActuelles.decalagePageY), Single))
                        End If
                    End If
                    infBordure = Nothing
                End If
                ' A header group follows: it is rendered through a recursive call on just that
                ' group, then the main text continues after it.
                If estHeader Then
                    Dim headerSansDebut As String = lireBalise(optionsImpressionRTFActuelles.texteEntete, 0)
                    Dim printerYT As Integer
                    Dim oldTextEntete As String = optionsImpressionRTFActuelles.texteEntete
                    ' First page: the header is measured once (hauteurHeader = 0) and drawn; later
                    ' pages reuse the measured slots.
                    If optionsImpressionRTFActuelles.decalagePageY = 0 Then
                        If (Not pourMesure) Or (hauteurHeader = 0) Then
                            printerYT = printerY
                            Dim oldstylllRTF As styleRTF = cloneStyle(optionsImpressionRTFActuelles.styllRTF)
                            optionsImpressionRTFActuelles.texteEntete = headerSansDebut
                            max = 0
                            If Not pourMesure Then
                                ' When drawing, the header starts at the current recorded slot.
                                printerY = optionsImpressionRTFActuelles.h(optionsImpressionRTFActuelles.h(0))
                            End If
                            estTableau = False
                            estHeader = False
                            estSubHeaderFooter = True
                            Call imprRTF(graphic, default_font, pourMesure)
                            estSubHeaderFooter = False
                            optionsImpressionRTFActuelles.styllRTF = oldstylllRTF
                            ' The measured header height is the Y of its last slot, and
                            ' indexHHeader marks the slot after it.
                            If pourMesure And hauteurHeader = 0 Then
                                ReDim Preserve optionsImpressionRTFActuelles.h(optionsImpressionRTFActuelles.h(0))
                                hauteurHeader = optionsImpressionRTFActuelles.h(optionsImpressionRTFActuelles.h(0))
                                If estTableau Then
                                    hauteurHeader += ajouteHauteurPourMesureTableau
                                End If
                                optionsImpressionRTFActuelles.indexHHeader = optionsImpressionRTFActuelles.h(0) + 1
                            Else
                                ' When drawing, the body resumes at the first slot after the
                                ' header.
                                optionsImpressionRTFActuelles.h(0) = optionsImpressionRTFActuelles.indexHHeader - 1
                                printerY = optionsImpressionRTFActuelles.h(optionsImpressionRTFActuelles.h(0))
                            End If
                            estTableau = False
                        End If
                    Else
                        ' Later pages are only drawn, since the first page's measurement covers
                        ' the header.
                        If pourMesure Then
                        Else
                            Dim printerYMoinsSautHaut As Integer = printerY
                            optionsImpressionRTFActuelles.texteEntete = headerSansDebut
                            Dim oldstylllRTF As styleRTF = cloneStyle(optionsImpressionRTFActuelles.styllRTF)
                            optionsImpressionRTFActuelles.styllRTF.posTabulation.Clear()
                            optionsImpressionRTFActuelles.styllRTF.tailleInterParagraphe = 0
                            optionsImpressionRTFActuelles.styllRTF.tailleInterligne = 0
                            optionsImpressionRTFActuelles.styllRTF.estMultiplePolice = False
                            If Not estTableau Then
                                printerX = 0
                                indexTabulation = 0
                            End If
                            max = 0
                            printerY = 0
                            estHeader = False
                            Dim slotAvantEntete As Integer = optionsImpressionRTFActuelles.h(0)
                            ' The array is enlarged by indexHHeader slots and the existing slots
                            ' from h(0) onward are shifted up to make room for the header's lines.
                            ReDim Preserve optionsImpressionRTFActuelles.h(optionsImpressionRTFActuelles.h.Length + optionsImpressionRTFActuelles.indexHHeader - 1)
                            For i As Integer = optionsImpressionRTFActuelles.h.Length - 1 To optionsImpressionRTFActuelles.h(0) Step -1
                                optionsImpressionRTFActuelles.h(i) = optionsImpressionRTFActuelles.h(i - optionsImpressionRTFActuelles.indexHHeader)
                            Next i

                            ' The first page's header slots are copied in, offset by this page's
                            ' decalagePageY.
                            For i As Integer = 1 To optionsImpressionRTFActuelles.indexHHeader
                                optionsImpressionRTFActuelles.h(i + optionsImpressionRTFActuelles.h(0) - 1) = optionsImpressionRTFActuelles.h(i) + optionsImpressionRTFActuelles.decalagePageY
                            Next i
                            Call imprRTF(graphic, default_font, pourMesure)
                            estTableau = False
                            ' The body continues after the inserted header slots.
                            optionsImpressionRTFActuelles.h(0) = slotAvantEntete + optionsImpressionRTFActuelles.indexHHeader
                            printerY = printerYMoinsSautHaut
                            optionsImpressionRTFActuelles.styllRTF = oldstylllRTF
                        End If
                    End If

                    ' The main text skips the whole header group.
                    optionsImpressionRTFActuelles.texteEntete = oldTextEntete.Substring(headerSansDebut.Length)
                    estHeader = False
                End If
                'On a traité l'entete
                If estFooter Then
                    ' The footer group is read the same way as the header group.
                    Dim footerSansDebut As String = lireBalise(optionsImpressionRTFActuelles.texteEntete, 0)
                    Dim oldTexteEntete As String = optionsImpressionRTFActuelles.texteEntete
                    If optionsImpressionRTFActuelles.decalagePageY = 0 Then
                        ' First page. \line becomes \par so each footer line is placed by the line
                        ' logic; TELTAREX keeps a plain line break instead. h and longueurPr are
                        ' copied first because the footer reuses them.
                        If (Not pourMesure) Or (hauteurFooter = 0) Then
                            'Les \line deviennent des \par (sauts de ligne d'impression), sauf pour l'application TELTAREX où ils deviennent de simples sauts de ligne
                            If nomApplication.ToUpper <> "TELTAREX" Then
                                footerSansDebut = footerSansDebut.Replace("\line", "\par")
                            Else
                                footerSansDebut = footerSansDebut.Replace("\line", vbCrLf)
                            End If
                            Dim printerYCopie As Integer
                            ' The saved Y is the larger of the current cursor and the current
                            ' slot's Y, so text after the footer does not start above a line that
                            ' has already been recorded.
                            If optionsImpressionRTFActuelles.h(optionsImpressionRTFActuelles.h(0)) > printerY Then 'Pour imprimer un footer de largeur non maitrisée avec un saut de page qui peut être avant le footer
                                printerYCopie = optionsImpressionRTFActuelles.h(optionsImpressionRTFActuelles.h(0))
                            Else
                                printerYCopie = printerY
                            End If
                            Dim printerXCopie As Integer = printerX
                            'Sauvegarde de l'occupation "h"
                            Dim hSauve(optionsImpressionRTFActuelles.h.Length) As Integer
                            For i As Integer = 0 To optionsImpressionRTFActuelles.h.Length - 1
                                hSauve(i) = optionsImpressionRTFActuelles.h(i)
                            Next i
                            Dim longueurPrCopie(optionsImpressionRTFActuelles.longueurPr.Length) As Integer
                            For i As Integer = 0 To optionsImpressionRTFActuelles.longueurPr.Length - 1
                                longueurPrCopie(i) = optionsImpressionRTFActuelles.longueurPr(i)
                            Next i
                            Dim printerFontCopie As Font = printerFont
                            Dim printerPenCopie As Pen = printerPen
                            Dim oldstylllRTF As styleRTF = cloneStyle(optionsImpressionRTFActuelles.styllRTF)
                            printerX = 0
                            indexTabulation = 0
                            Dim printerYT As Integer
                            ' Measuring starts the footer's lines at slot 0 with Y at the page
                            ' offset; drawing places the footer at the bottom of the page, above
                            ' the measured footer height.
                            If pourMesure Then
                                printerY = CType(optionsImpressionRTFActuelles.decalagePageY, Integer)
                                optionsImpressionRTFActuelles.h(0) = 0
                            Else
                                ' Bottom of the printable area in twips (page height minus top
                                ' margin, margin height and one default font line), minus the
                                ' footer's height, plus the page offset.
                                printerY = _PixelsToTwipsY(graphic.getTotalSize.Height - graphic.getMarginBounds.Top - graphic.getMarginBounds.Height - default_font.Height) - hauteurFooter + optionsImpressionRTFActuelles.decalagePageY
                                optionsImpressionRTFActuelles.h(0) = optionsImpressionRTFActuelles.h(0) + 1
                            End If
                            'Extraction du footer de l'entete
                            optionsImpressionRTFActuelles.texteEntete = footerSansDebut
                            estFooter = False
                            If estTableau Then
                                printerYCopie += ajouteHauteurPourMesureTableau
                            End If
                            estTableau = False
                            ajouteHauteurPourMesureTableau = 0
                            estSubHeaderFooter = True
                            max = 0
                            Call imprRTF(graphic, default_font, pourMesure)
                            estSubHeaderFooter = False
                            ' The footer's slot count and height are taken from its own measured
                            ' slots: its last slot's Y is its height.
                            If pourMesure Then 'Attention : voir s il en faut pas remettre une ligne quand on est en mode mesure
                                optionsImpressionRTFActuelles.h(0) -= 1
                                ReDim Preserve optionsImpressionRTFActuelles.h(optionsImpressionRTFActuelles.h(0))
                                printerYT = optionsImpressionRTFActuelles.h(0)
                                hauteurFooter = optionsImpressionRTFActuelles.h(optionsImpressionRTFActuelles.h(0))
                                If estTableau Then
                                    hauteurFooter += ajouteHauteurPourMesureTableau
                                End If
                                ' Offset that moves the footer's measured slots from Y = 0 down to
                                ' the bottom of the page.
                                Dim decalage As Integer = _PixelsToTwipsY(graphic.getTotalSize.Height - graphic.getMarginBounds.Top - graphic.getMarginBounds.Height - default_font.Height) - hauteurFooter

                                Dim pos As Int16 = hSauve.Length - 2
                                ' The footer's slots are appended after the saved body slots;
                                ' indexHFooter records where they end.
                                optionsImpressionRTFActuelles.indexHFooter = printerYT + hSauve.Length - 2
                                ReDim Preserve hSauve(printerYT + hSauve.Length - 1)
                                For i As Integer = 1 To printerYT
                                    hSauve(pos + i) = optionsImpressionRTFActuelles.h(i) + decalage
                                    hSauve(0) += 1
                                Next i

                                ' The saved body slots plus the positioned footer slots replace h,
                                ' and then one more slot with the saved cursor Y is appended so
                                ' that the body resumes where it was.
                                ReDim Preserve optionsImpressionRTFActuelles.h(hSauve.Length)
                                For i As Integer = 0 To hSauve.Length - 1
                                    optionsImpressionRTFActuelles.h(i) = hSauve(i)
                                Next i
                                ReDim Preserve optionsImpressionRTFActuelles.h(optionsImpressionRTFActuelles.h(0) + 1)
                                optionsImpressionRTFActuelles.h(0) += 1
                                optionsImpressionRTFActuelles.h(optionsImpressionRTFActuelles.h(0)) = printerYCopie

                            Else
                                ' When drawing, the body continues at the slot after the footer's
                                ' lines.
                                optionsImpressionRTFActuelles.h(0) = optionsImpressionRTFActuelles.indexHFooter + 1

                            End If
                            printerFont = oldPrinterFont
                            printerPen = printerPenCopie
                            printerClBrush = graphic.createBrush(printerPen.Color)
                            optionsImpressionRTFActuelles.styllRTF = oldstylllRTF
                            printerY = printerYCopie
                            printerX = printerXCopie
                            decalageY = 0
                            max = 0
                            ' Only reached on the first page, where the offset is 0.
                            optionsImpressionRTFActuelles.decalagePageY = 0
                            ignoreFontModification = False
                        End If
                    Else
                        If pourMesure Then
                        Else
                            Dim printerYMoinsSautHaut As Integer = printerY
                            optionsImpressionRTFActuelles.texteEntete = footerSansDebut
                            max = 0
                            printerY = 0
                            estFooter = False
                            Dim dernierIndexH As Integer = optionsImpressionRTFActuelles.h(0)
                            ' Later pages: room is made for the footer's slots, which are copied
                            ' from after the header slots and offset by decalagePageY.
                            ReDim Preserve optionsImpressionRTFActuelles.h(optionsImpressionRTFActuelles.h.Length + optionsImpressionRTFActuelles.indexHFooter - optionsImpressionRTFActuelles.indexHHeader - 1)
                            For i As Integer = optionsImpressionRTFActuelles.h.Length - 1 To optionsImpressionRTFActuelles.h(0) Step -1
                                optionsImpressionRTFActuelles.h(i) = optionsImpressionRTFActuelles.h(i - (optionsImpressionRTFActuelles.indexHFooter - optionsImpressionRTFActuelles.indexHHeader))
                            Next i
                            For i As Integer = 0 To optionsImpressionRTFActuelles.indexHFooter - optionsImpressionRTFActuelles.indexHHeader
                                optionsImpressionRTFActuelles.h(i + optionsImpressionRTFActuelles.h(0)) = optionsImpressionRTFActuelles.h(i + optionsImpressionRTFActuelles.indexHHeader + 1) + optionsImpressionRTFActuelles.decalagePageY
                            Next i
                            estSubHeaderFooter = True
                            Call imprRTF(graphic, default_font, pourMesure)
                            estSubHeaderFooter = False
                            estTableau = False
                            ' The body continues after the inserted footer slots.
                            optionsImpressionRTFActuelles.h(0) = dernierIndexH + (optionsImpressionRTFActuelles.indexHFooter - optionsImpressionRTFActuelles.indexHHeader)
                            printerY = printerYMoinsSautHaut
                        End If
                    End If
                    optionsImpressionRTFActuelles.texteEntete = oldTexteEntete.Substring(footerSansDebut.Length)
                    estFooter = False
                End If
                ' \pict set the flag: the picture runs up to the first '}', and the text then
                ' resumes after the group's end or after that brace.
                If (optionsImpressionRTFActuelles.charSettings.afficheImage) Then
                    Dim indexAfterImage As Integer = optionsImpressionRTFActuelles.texteEntete.IndexOf("}")
                    imprImage(graphic, optionsImpressionRTFActuelles.texteEntete.Substring(0, indexAfterImage), pourMesure)
                    optionsImpressionRTFActuelles.charSettings.afficheImage = False
                    If (optionsImpressionRTFActuelles.charSettings.sautApresImage > 0) Then
                        posDebutBalise = optionsImpressionRTFActuelles.charSettings.sautApresImage
                        optionsImpressionRTFActuelles.charSettings.sautApresImage = 0
                    Else
                        posDebutBalise = indexAfterImage
                    End If
                    ' The +1 skips the closing brace itself.
                    optionsImpressionRTFActuelles.texteEntete = optionsImpressionRTFActuelles.texteEntete.Substring(posDebutBalise + 1)
                End If
                ' The font name is refreshed after every control word so that the next text run
                ' uses the current font; the index must exist in the font table.
                optionsImpressionRTFActuelles.styllRTF.nomPolice = optionsImpressionRTFActuelles.listePolicesRtf.Item(optionsImpressionRTFActuelles.styllRTF.indexFontActuelle)
                ' The single space after a control word is its delimiter, not text.
                If optionsImpressionRTFActuelles.texteEntete.Chars(0) = " " Then
                    optionsImpressionRTFActuelles.texteEntete = optionsImpressionRTFActuelles.texteEntete.Substring(1, optionsImpressionRTFActuelles.texteEntete.Length - 1)
                End If
            Else

            End If
            ' The next stop is whichever comes first of a backslash, a '{' and a '}'.
            posDebutBalise = optionsImpressionRTFActuelles.texteEntete.IndexOf("\")
            Dim posOpeningBracket As Integer = optionsImpressionRTFActuelles.texteEntete.IndexOf("{")
            Dim posClosingBracket As Integer = optionsImpressionRTFActuelles.texteEntete.IndexOf("}")
            ' A '{' ahead of both the next backslash and the next '}' opens a group: a clone of
            ' the current style is pushed, and the text resumes after the brace.
            If (posOpeningBracket < posDebutBalise Or posDebutBalise < 0) And (posOpeningBracket < posClosingBracket And posOpeningBracket >= 0) Then
                Dim stylllRTFClone As styleRTF = cloneStyle(optionsImpressionRTFActuelles.styllRTF)
                optionsImpressionRTFActuelles.listeStyllRTF.Add(stylllRTFClone)
                optionsImpressionRTFActuelles.styllRTF = stylllRTFClone
                posDebutBalise = posOpeningBracket + 1
            ElseIf (posClosingBracket < posDebutBalise Or posDebutBalise < 0) And (posClosingBracket < posOpeningBracket Or posOpeningBracket < 0) And (posClosingBracket >= 0) Then
                posDebutBalise = posClosingBracket
            End If
            ' Measuring stops when no more control words follow, except inside a table; drawing
            ' also stops when every recorded line slot has been used.
            If pourMesure Then
                If Not estTableau Then
                    If (posDebutBalise < 0) Then
                        Exit While
                    End If
                End If
            Else
                If posDebutBalise < 0 Or optionsImpressionRTFActuelles.h(0) >= optionsImpressionRTFActuelles.h.Length Then
                    Exit While
                End If
            End If
            If posDebutBalise < 0 Then
                Exit While
            End If

            ' The plain text before the next stop.
            strCaractere = optionsImpressionRTFActuelles.texteEntete.Substring(0, posDebutBalise)
            If optionsImpressionRTFActuelles.texteEntete.Length >= 4 Then
                ' A leading "\par" (but not "\pard" or "\pararsid") is taken as the line-break
                ' token, and the stop moves past its four characters.
                If (Left(optionsImpressionRTFActuelles.texteEntete, 4) = "\par") Then
                    Dim champCritherePourSautDeLigne As Boolean = True
                    If (optionsImpressionRTFActuelles.texteEntete.Length >= 5) Then
                        If (Left(optionsImpressionRTFActuelles.texteEntete, 5) = "\pard") Then
                            champCritherePourSautDeLigne = False
                        End If
                        If (optionsImpressionRTFActuelles.texteEntete.Length >= 9) Then
                            If (Left(optionsImpressionRTFActuelles.texteEntete, 9) = "\pararsid") Then
                                champCritherePourSautDeLigne = False
                            End If
                        End If
                    End If
                    If (champCritherePourSautDeLigne) Then
                        strCaractere = "\par"
                        posDebutBalise += 4
                    End If
                End If
            End If
            ' The opening brace alone is not text.
            If strCaractere = "{" And posDebutBalise = posOpeningBracket + 1 Then
                strCaractere = ""
            End If
            ' The pending indentation is applied just before the first text of a paragraph, except
            ' for vertical cell text.
            If strCaractere.Length > 0 Then
                If (alignementTexte = TextAlign.VerticalLeft Or alignementTexte = TextAlign.VerticalRight) Then
                Else
                    printerX += CType(optionsImpressionRTFActuelles.charSettings.modifierPositionX, Integer)
                End If
                If printerX < 0 Then
                    printerX = 0
                End If
                optionsImpressionRTFActuelles.charSettings.modifierPositionX = 0
            End If
            ' Line breaks in RTF source are not content, so they are removed. They are kept only
            ' for TELTAREX documents with no header or table, because there \line has already become
            ' a line break in nettoyerRTF; the \par marker is dropped instead.
            If nomApplication.ToUpper <> "TELTAREX" Or bufferIndexDebutEntete > 0 Or indexDebutTableau > 0 Then
                ' CRLFs in RTF source are formatting only.
                strCaractere = strCaractere.Replace(vbCrLf, "")
            Else 'Pour l'application TELTAREX on ne supprime pas les sauts de ligne car les \par sont passés en simple saut de ligne
                strCaractere = strCaractere.Replace("\par", "")
            End If
            strCaractere = strCaractere.Replace("{", "")
            Dim hauteurTexte As Single
            ' Each pass handles either the text before the next break marker or the marker itself.
            ' InStr is 1-based, so 0 means no marker and 1 means the marker comes first.
            While strCaractere <> ""
                If nomApplication.ToUpper <> "TELTAREX" Then
                    posBalise = InStr(strCaractere, "\par")
                Else 'Application TELTAREX
                    posBalise = InStr(strCaractere, vbCrLf)
                End If
                Dim strPartieSupplementaire As String = ""
                ' Text before a marker is handled as a run now; the marker and the rest wait in
                ' strPartieSupplementaire.
                If posBalise > 1 Then
                    strPartieSupplementaire = strCaractere.Substring(posBalise - 1)
                    strCaractere = strCaractere.Substring(0, posBalise - 1)
                    posBalise = 0
                End If
                depassementPage = False
                ' Case 0 prints or measures a text run; Case 1 is a line break.
                Select Case posBalise
                    Case 0
                        If pourMesure Then
                        Else
                            If optionsImpressionRTFActuelles.h(0) >= optionsImpressionRTFActuelles.h.Length Then
                                Exit Sub
                            End If
                            If apresFinTableau And Not estSubHeaderFooter And Not estTableau Then
                                apresFinTableau = False
                                printerY = optionsImpressionRTFActuelles.h(optionsImpressionRTFActuelles.h(0))
                                initPrinterY = True
                            Else
                                If Not initPrinterY Then
                                    If Not optionsImpressionRTFActuelles.h(0) = 1 Then
                                        printerY = optionsImpressionRTFActuelles.h(optionsImpressionRTFActuelles.h(0))
                                        initPrinterY = True
                                    End If
                                End If
                            End If
                            ' Extra offset applied on every run when the duplicate-on-one-page
                            ' option is set.
                            If FlgOrdoDuplicata1page Then
                                printerY += iSauvePositionY
                            End If
                        End If

                        ' Superscript takes precedence when both flags are set.
                        If optionsImpressionRTFActuelles.styllRTF.superScript Then
                            strCaractere = toSuperscript(strCaractere)
                        ElseIf optionsImpressionRTFActuelles.styllRTF.lowerScript Then
                            strCaractere = toLowerscript(strCaractere)
                        End If
                        Try
                            Dim strCaractereMesure As String = strCaractere
                            Dim imprime As Boolean = False
                            ' A leading space adds one character-width estimate, which is taken
                            ' back below whenever the run is wider than that; so it only counts
                            ' for a run that is a lone space.
                            If Left(strCaractere, 1) = " " Then
                                printerX += optionsImpressionRTFActuelles.styllRTF.tailleCaracterePolice
                            End If
                            If Right(strCaractere, 1) = " " Then
                            End If
                            Dim longueur As Long = _PixelsToTwipsX(graphic.measureStringFormat(strCaractereMesure, printerFont, 2000, New StringFormat(StringFormatFlags.MeasureTrailingSpaces)).Width)
                            ' printerX is positive here once the space was added, unless the
                            ' estimate is 0.
                            If (longueur > optionsImpressionRTFActuelles.styllRTF.tailleCaracterePolice) And (printerX > 0) And Left(strCaractere, 1) = " " Then
                                printerX = CType((printerX - optionsImpressionRTFActuelles.styllRTF.tailleCaracterePolice), Integer)
                            End If
                            If strCaractere.Length > 0 Then
                                If optionsImpressionRTFActuelles.styllRTF.taillePolice > 0 Then
                                    Try
                                        ' Half-points to points; a style the font family does not
                                        ' support falls back to Regular.
                                        printerFont = New Font(optionsImpressionRTFActuelles.styllRTF.nomPolice, optionsImpressionRTFActuelles.styllRTF.taillePolice / 2.0F, optionsImpressionRTFActuelles.styllRTF.fontStl)
                                    Catch ex As Exception
                                        printerFont = New Font(optionsImpressionRTFActuelles.styllRTF.nomPolice, optionsImpressionRTFActuelles.styllRTF.taillePolice / 2.0F, FontStyle.Regular)
                                    End Try
                                    printerPen = New Pen(optionsImpressionRTFActuelles.styllRTF.fontColor)
                                    ' Difference from the line's reference font, halved and
                                    ' rounded away from zero: reference 20 px and new 15 px gives
                                    ' 3, new 25 px gives -3.
                                    Dim dblTmp As Double = (baseHauteurFont - printerFont.Height) / 2.0F
                                    If dblTmp > 0 Then
                                        decalageHauteurFont = Math.Ceiling(dblTmp)
                                    Else
                                        decalageHauteurFont = Math.Floor(dblTmp)
                                    End If
                                    printerClBrush = graphic.createBrush(printerPen.Color)
                                End If
                                ' Both widths are in twips; the padding estimate is twice
                                ' width("a") minus width("aa").
                                Dim hauteurTexte2 As Integer = _PixelsToTwipsX(graphic.measureString("a", printerFont).Width)
                                Dim hauteurTexte3 As Integer = _PixelsToTwipsX(graphic.measureString("aa", printerFont).Width)
                                ' This estimate is what getLongueurTexte and the leading-space
                                ' rule above rely on.
                                optionsImpressionRTFActuelles.styllRTF.tailleCaracterePolice = hauteurTexte2 - (hauteurTexte3 - hauteurTexte2)
                            End If
                            ' Centred text is collected and printed as one piece at the next \par
                            ' or \cell.
                            If optionsImpressionRTFActuelles.charSettings.centerFont Then
                                optionsImpressionRTFActuelles.texteCentre = optionsImpressionRTFActuelles.texteCentre & strCaractere
                            Else
                                ' decalageY carries the wrap height of the previous run; measuring
                                ' adds it to the line height before it is cleared.
                                hauteurTexte = decalageY
                                If pourMesure Then
                                    max += decalageY
                                Else
                                End If
                                decalageY = 0
                                ' False means the cursor was already below the printable area: the
                                ' unprinted text is kept and the page-end handling below takes
                                ' over.
                                If PrintTextMultiLignes(graphic, strCaractere, printerX, decalageY, default_font, pourMesure, False) = False Then
                                    strCaractere = strCaractere & strPartieSupplementaire
                                    ' A positive wrap height means this run had already wrapped
                                    ' before the page overflowed.
                                    If decalageY > 0 Then
                                        depassementPage = True
                                    End If
                                    GoTo imprDernLigne
                                Else
                                    ' Measured wrap height goes into the line height, and also
                                    ' into the row's extra height inside a table.
                                    If pourMesure Then
                                        If estTableau Then
                                            ajouteHauteurPourMesureTableau += decalageY
                                        End If
                                        max += decalageY
                                        decalageY = 0
                                    Else
                                    End If
                                    ' The cursor advances by the corrected width of the run.
                                    printerX += getLongueurTexte(graphic, strCaractere)
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        ' Continues with whatever followed the break marker.
                        strCaractere = strPartieSupplementaire
                        Exit Select
                    Case 1
                        ' A break first flushes any pending centred text.
                        If optionsImpressionRTFActuelles.charSettings.centerFont Then
                            decalageY = 0
                            PrintTextMultiLignes(graphic, optionsImpressionRTFActuelles.texteCentre, printerX, decalageY, default_font, pourMesure, True)
                            optionsImpressionRTFActuelles.texteCentre = ""
                        End If
                        If pourMesure Then
                            max += decalageY
                            decalageY = 0
                        Else
                        End If
                        ' When drawing outside a table, the height passed on is not used, since
                        ' sautDeLigne then takes the next Y from h.
                        Dim max2 As Single = max
                        ' Line height while measuring or in a table: the font height, or the \sl
                        ' value when larger (or font height times \sl / 240 with \slmult1), plus
                        ' the \sa space.
                        If pourMesure = True Or estTableau Then
                            max2 = 0
                            Dim hauteurFont2 As Single = _PixelsToTwipsY(printerFont.Height)
                            If optionsImpressionRTFActuelles.styllRTF.tailleInterligne > 0 Then
                                ' Example: a 240-twip font with \sl360\slmult1 gives 360.
                                If optionsImpressionRTFActuelles.styllRTF.estMultiplePolice Then
                                    max2 = hauteurFont2
                                    max2 = max2 * optionsImpressionRTFActuelles.styllRTF.tailleInterligne / 240.0F
                                Else
                                    ' Without \slmult1, \sl acts as a minimum line height.
                                    If hauteurFont2 < optionsImpressionRTFActuelles.styllRTF.tailleInterligne Then
                                        max2 = optionsImpressionRTFActuelles.styllRTF.tailleInterligne
                                    Else
                                        max2 = hauteurFont2
                                    End If
                                End If
                            Else
                                max2 = hauteurFont2
                            End If
                            If optionsImpressionRTFActuelles.styllRTF.tailleInterParagraphe > 0 Then
                                max2 = max2 + optionsImpressionRTFActuelles.styllRTF.tailleInterParagraphe
                            End If
                            ' In a cell, a wrapped run taller than the line height takes over as
                            ' the height.
                            If estTableau Then
                                If max2 < decalageY Then
                                    max2 = decalageY
                                    decalageY = 0
                                End If
                            End If
                        End If
                        ' max is passed ByRef and cleared by sautDeLigne or inc_h.
                        sautDeLigne(max2, pourMesure, max, oldPrinterFont)
                        ' A lone "\par" token is cleared; otherwise the two-character CRLF marker
                        ' is skipped.
                        If (strCaractere = "\par") Then
                            strCaractere = ""
                        Else
                            strCaractere = Mid(strCaractere, posBalise + 2)
                        End If
                        Exit Select
                End Select
            End While
imprDernLigne:
            ' Page-end check after each chunk of text, only when drawing.
            If Not pourMesure Then
                Dim decale As Single = _PixelsToTwipsY(graphic.getTotalSize.Height - graphic.getMarginBounds.Height - default_font.Height) - hauteurFooter
                ' Overflow means the page-relative Y is past the printable bottom minus the footer
                ' height.
                If printerY - optionsImpressionRTFActuelles.decalagePageY > _PixelsToTwipsY(graphic.getTotalSize.Height - graphic.getMarginBounds.Height - default_font.Height) - hauteurFooter Then
                    If Not estSubHeaderFooter Then
                        ' The unprinted text is put back in front of the remaining source, so that
                        ' the next call resumes with it.
                        optionsImpressionRTFActuelles.texteEntete = strCaractere & optionsImpressionRTFActuelles.texteEntete.Substring(posDebutBalise)
                        Dim decalagePageYTemp As Integer = CType(optionsImpressionRTFActuelles.decalagePageY, Integer)
                        ' The next page starts its page-relative positions at this Y.
                        optionsImpressionRTFActuelles.decalagePageY = printerY
                        ' Gap between where the cursor ended and the Y that measuring recorded for
                        ' this line, less one line of the current font, plus the top margin; every
                        ' later slot is pushed down by it.
                        Dim decalageFooter As Integer = printerY - optionsImpressionRTFActuelles.h(optionsImpressionRTFActuelles.h(0)) - _PixelsToTwipsY(printerFont.Height) + _PixelsToTwipsY(graphic.getMarginBounds.Top)
                        If (decalageFooter) > 0 Then
                            Dim indexTmp As Integer = optionsImpressionRTFActuelles.h(0)
                            ' The shift never touches the footer's slots: it starts after them
                            ' when they lie beyond the current slot.
                            If optionsImpressionRTFActuelles.indexHFooter > 0 Then
                                If (indexTmp < optionsImpressionRTFActuelles.indexHFooter + 1) Then
                                    indexTmp = optionsImpressionRTFActuelles.indexHFooter + 1
                                End If
                            End If
                            ' When the run had wrapped, the current slot gets the full shift and
                            ' the later ones get it less the wrap height.
                            If depassementPage Then
                                optionsImpressionRTFActuelles.h(indexTmp) += decalageFooter
                                decalageFooter -= decalageY
                                indexTmp += 1
                            End If
                            For i As Integer = indexTmp To optionsImpressionRTFActuelles.h.Length - 1
                                optionsImpressionRTFActuelles.h(i) = optionsImpressionRTFActuelles.h(i) + decalageFooter
                            Next i
                        End If
                        decalageHauteurFont = 0
                        baseHauteurFont = printerFont.Height
                        ' Tells the next call to start with the restored text instead of a control
                        ' word.
                        ignoreFontModification = True
                        ' Asks the surface for another page; the next call continues from the
                        ' restored text.
                        graphic.setMorePage(True)
                        Exit While
                    End If
                End If
            End If
        End While
    End Sub
    ''' <summary>
    ''' Returns the text of the brace group starting at pos, up to its closing brace, and moves pos
    ''' to that brace. For "{\b x} y" with pos 0, it returns "{\b x}" and pos becomes 5. With no
    ''' closing brace, it returns the rest of the string and sets pos to -1.
    ''' </summary>
    Public Shared Function lireBalise(ByRef texteEntete As String, ByRef pos As Integer) As String
        Dim balise As String = ""
        Dim indexFin As Integer = texteEntete.IndexOf("}", pos + 1)
        Dim indexDebutFinOuvre As Integer = texteEntete.IndexOf("{", pos + 1)
        ' While an opening brace comes before the closing brace being considered, that nested part
        ' is read recursively and the search for '}' resumes after the position it returned.
        Do While (indexDebutFinOuvre > 0) And (indexDebutFinOuvre < indexFin)
            balise = lireBalise(texteEntete, indexDebutFinOuvre)
            If indexDebutFinOuvre < 0 Then
                indexFin = -1
                Exit Do
            Else
                indexFin = texteEntete.IndexOf("}", indexDebutFinOuvre + 1)
                Dim indexDebutFinOuvre2 As Integer = texteEntete.IndexOf("{", indexDebutFinOuvre + 1)
                If indexDebutFinOuvre2 > indexDebutFinOuvre Then
                    indexDebutFinOuvre = indexDebutFinOuvre2
                End If
            End If
        Loop
        ' -1 comes from the nested call or from IndexOf when no closing brace is left.
        If indexFin < 0 Then
            balise = texteEntete.Substring(pos)
        Else
            balise = texteEntete.Substring(pos, 1 + indexFin - pos)
        End If
        ' Callers depend on this ByRef position, not just on the returned text.
        pos = indexFin
        Return balise
    End Function
    ''' <summary>
    ''' Removes "{\*" destination groups, keeping those that hold shape pictures, shape instructions
    ''' or nested table properties (unless they also hold a datastore). A space is inserted where
    ''' the removal would fuse a control word with the text after it.
    ''' </summary>
    Public Shared Sub supprimerCommentaires(ByRef texteEntete As String, ByVal pourImpressionSeulement As Boolean,
                                            Optional ByVal pourEntete As Boolean = False, Optional ByVal pos As Integer = 0)
        Dim index As Integer = 0
        pos = texteEntete.IndexOf("{\*", pos)
        Do While (pos > 0)
            Dim pos2 As Integer = pos
            Dim balise As String = lireBalise(texteEntete, pos2)
            Dim baliseComplete As String = ""
            If pos2 < 0 Then
                baliseComplete = balise
                pos2 = pos + balise.Length - 1
            Else
                baliseComplete = texteEntete.Substring(pos, 1 + pos2 - pos)
            End If
            ' Kept groups are stepped over by one character so that the next search finds the
            ' following group.
            If baliseComplete.Contains("\shppict") Or baliseComplete.Contains("\shpinst") Or (baliseComplete.Contains("\nesttableprops") And Not baliseComplete.Contains("\*\datastore")) Then
                pos = pos + 1
            Else
                texteEntete = texteEntete.Remove(pos, 1 + pos2 - pos)
                ' Without the space, "\b{\*\bkmkstart x}word" would become "\bword", so the word
                ' would be read as part of the control word.
                If texteEntete.Chars(pos - 1) <> " " And (baliseComplete.Contains("\*\blipuid") Or pourImpressionSeulement = True) Then
                    texteEntete = texteEntete.Insert(pos, " ")
                    pos = pos + 1
                Else
                    ' In header mode, the space is added only before a letter, the only case where
                    ' the preceding word would run on.
                    If pourEntete Then
                        If texteEntete.Chars(pos - 1) <> " " And Char.IsLetter(texteEntete.Chars(pos)) Then
                            texteEntete = texteEntete.Insert(pos, " ")
                            pos = pos + 1
                        End If
                    End If
                End If
            End If
            pos = texteEntete.IndexOf("{\*", pos)
        Loop
    End Sub
    ''' <summary>
    ''' Converts RTF to plain text through a Windows Forms RichTextBox.
    ''' </summary>
    Public Shared Function rtfTexteToTexte(ByVal rtf As String) As String
        Dim richTextBox1 As New RichTextBox
        richTextBox1.Rtf = rtf
        Dim texte As String = richTextBox1.Text
        richTextBox1.Dispose()
        Return texte
    End Function
    ''' <summary>
    ''' Prepares a rendering and runs the measuring pass: cleans the source, reads the header,
    ''' decodes escapes, replays the header formatting, measures the whole body into h and
    ''' longueurPr, then restores the text and style so that drawing can start from slot 1.
    ''' </summary>
    Public Sub initialiserImpressionRTF(ByRef graphic As clImpression, ByVal s2 As String, ByRef default_font As Font, Optional ByVal pourHauteurTexte As Boolean = False)
        estTableau = False
        printerY = _PixelsToTwipsY(graphic.getBounds.Top)
        iSauvePositionY = 0
        hauteurFooter = 0
        hauteurHeader = 0
        ' A fresh options structure, so nothing from a previous document remains; tabInfosList,
        ' however, is only appended to here.
        optionsImpressionRTFActuelles = New optionsImpressionRTF
        optionsImpressionRTFActuelles.indexHFooter = 0
        optionsImpressionRTFActuelles.texteEntete = ""
        ReDim optionsImpressionRTFActuelles.h(1)
        ReDim optionsImpressionRTFActuelles.longueurPr(1)
        ' Makes sure tabInfosList has at least one entry before any table word indexes it.
        tabInfosList.Add(New infosTableau)
        ignoreFontModification = False
        estFooter = False
        estHeader = False
        alignementTexte = TextAlign.Top
        ' Seeds longueurPr with one zero slot so that the first width lookup has a value.
        If optionsImpressionRTFActuelles.longueurPr(0) = 0 Then
            ReDim Preserve optionsImpressionRTFActuelles.longueurPr(optionsImpressionRTFActuelles.longueurPr(0) + 1)
            optionsImpressionRTFActuelles.longueurPr(optionsImpressionRTFActuelles.longueurPr(0) + 1) = 0
            optionsImpressionRTFActuelles.longueurPr(0) = optionsImpressionRTFActuelles.longueurPr(0) + 1
        End If
        optionsImpressionRTFActuelles.styllRTF = New styleRTF
        optionsImpressionRTFActuelles.styllRTF.indexFontActuelle = 0
        optionsImpressionRTFActuelles.listeStyllRTF = New List(Of styleRTF)
        optionsImpressionRTFActuelles.charSettings = New charactersSettings
        optionsImpressionRTFActuelles.listePolicesRtf = New Dictionary(Of Integer, String)
        optionsImpressionRTFActuelles.styles = New Dictionary(Of Integer, StylesheetSettings)
        optionsImpressionRTFActuelles.decalagePageY = 0
        ' ByVal s2 is replaced by the cleaned copy; the caller's string is unchanged.
        s2 = nettoyerRTF(s2, True)
        supprimerCommentaires(s2, True)
        Dim structureRtfCeRtf As structureRtf
        structureRtfCeRtf = getInfosRtf(s2, tabCouleurs)
        optionsImpressionRTFActuelles.listePolicesRtf = structureRtfCeRtf.polices
        optionsImpressionRTFActuelles.styles = structureRtfCeRtf.styles
        optionsImpressionRTFActuelles.defaultStyle = structureRtfCeRtf.defaultStyle
        optionsImpressionRTFActuelles.texteEntete = structureRtfCeRtf.texteRtf
        optionsImpressionRTFActuelles.defaultFont = structureRtfCeRtf.defaultFont
        ' \rquote and \endash are replaced by plain characters before the hex escapes are decoded.
        optionsImpressionRTFActuelles.texteEntete = optionsImpressionRTFActuelles.texteEntete.Replace("\rquote", "'")
        optionsImpressionRTFActuelles.texteEntete = optionsImpressionRTFActuelles.texteEntete.Replace("\endash", "-")
        Dim idxRTF As Integer
        Dim idx As Integer
        Dim idx2 As Integer = 0
        idx2 = 0
        ' Decodes each \' escape: the two hex digits are parsed as one byte and replaced by its
        ' Windows-1252 character, so the four-character escape becomes one character.
        While idx2 < optionsImpressionRTFActuelles.texteEntete.Length - 1
            idx2 = optionsImpressionRTFActuelles.texteEntete.IndexOf("\'", idx2)
            If (idx2 < 0) Then
                Exit While
            End If
            If idx2 > 0 Then
                ' When the \' follows another backslash, both backslashes are removed and no byte
                ' is decoded, leaving a literal quote.
                If (optionsImpressionRTFActuelles.texteEntete.Chars(idx2 - 1) = "\") Then
                    optionsImpressionRTFActuelles.texteEntete = optionsImpressionRTFActuelles.texteEntete.Remove(idx2 - 1, 2)
                    idx2 = idx2 + 1
                    Continue While
                End If
            End If
            ' The two characters after "\'" must be hex digits, or Convert.ToByte throws.
            Dim carHexa As String = (optionsImpressionRTFActuelles.texteEntete.Chars(idx2 + 2) & optionsImpressionRTFActuelles.texteEntete.Chars(idx2 + 3))
            Dim carAsc As Char = Encoding.GetEncoding(1252).GetChars(New Byte() {Convert.ToByte(carHexa, 16)})(0)
            optionsImpressionRTFActuelles.texteEntete = optionsImpressionRTFActuelles.texteEntete.Remove(idx2, 4)
            optionsImpressionRTFActuelles.texteEntete = optionsImpressionRTFActuelles.texteEntete.Insert(idx2, carAsc)
            idx2 = idx2 + 1
        End While
        ' Edit-time style fields point at the stylesheet's default style; the current style and
        ' settings are then rebuilt from scratch.
        optionsImpressionRTFActuelles.stylePourEdition = optionsImpressionRTFActuelles.defaultStyle.style
        optionsImpressionRTFActuelles.charSettingsPourEdition = optionsImpressionRTFActuelles.defaultStyle.charSettings
        optionsImpressionRTFActuelles.styllRTF = New styleRTF
        optionsImpressionRTFActuelles.charSettings = New charactersSettings
        optionsImpressionRTFActuelles.styllRTF.fontStl = Nothing
        optionsImpressionRTFActuelles.styllRTF.fontColor = Color.Black
        optionsImpressionRTFActuelles.charSettings.centerFont = False
        optionsImpressionRTFActuelles.charSettings.modifierPositionX_Li = 0
        optionsImpressionRTFActuelles.charSettings.modifierPositionX_Ri = 0
        optionsImpressionRTFActuelles.styllRTF.indexFontActuelle = 0
        idxRTF = 0
        Dim decalageY As Integer = 0
        optionsImpressionRTFActuelles.h(0) = 0
        ' Replays the header's control words between the font table and the body start onto the
        ' current style, one word per pass.
        If (structureRtfCeRtf.posFinPolices < structureRtfCeRtf.texteEnteteRTF.Length) Then
            Dim rtfTexteTmp As String = structureRtfCeRtf.texteEnteteRTF.Substring(structureRtfCeRtf.posFinPolices, structureRtfCeRtf.texteEnteteRTF.Length - structureRtfCeRtf.posFinPolices)
            While rtfTexteTmp.Length > 0
                getFontModification(False, rtfTexteTmp, optionsImpressionRTFActuelles.styllRTF, optionsImpressionRTFActuelles.charSettings, graphic, idxRTF, decalageY)
                idx = rtfTexteTmp.IndexOf("\")
                ' After \par, getFontModification puts "\par" back at the front, so the search
                ' skips from index 3 to the next backslash; without this the same word would be
                ' read forever.
                If idx = 0 And rtfTexteTmp.Length > 4 Then
                    If rtfTexteTmp.Substring(0, 4) = "\par" Then
                        idx = rtfTexteTmp.IndexOf("\", 3)
                    End If
                End If
                If idx < 0 Then
                    Exit While
                Else
                    rtfTexteTmp = rtfTexteTmp.Substring(idx + 1)
                End If
            End While
        End If
        ' The \deff font takes precedence over whatever the header replay selected; its number
        ' must exist in the font table.
        If optionsImpressionRTFActuelles.defaultFont >= 0 Then
            optionsImpressionRTFActuelles.styllRTF.indexFontActuelle = optionsImpressionRTFActuelles.defaultFont
            optionsImpressionRTFActuelles.styllRTF.nomPolice = optionsImpressionRTFActuelles.listePolicesRtf.Item(optionsImpressionRTFActuelles.styllRTF.indexFontActuelle)
        End If
        ' Kept so that the measuring pass, which consumes texteEntete, can be undone afterwards.
        Dim rtfTexteTmpGlobal1 As String = optionsImpressionRTFActuelles.texteEntete
        printerY = _PixelsToTwipsY(graphic.getBounds.Top)
        idxRTF = 0
        ' The measuring pass fills h and longueurPr from the top of the printable bounds.
        Call imprRTF(graphic, default_font, True)
        optionsImpressionRTFActuelles.texteEntete = rtfTexteTmpGlobal1
        ' The style stack and formatting are reset and the header is replayed again below, so that
        ' drawing starts with the same state as measuring did.
        optionsImpressionRTFActuelles.listeStyllRTF = New List(Of styleRTF)
        optionsImpressionRTFActuelles.stylePourEdition = optionsImpressionRTFActuelles.defaultStyle.style
        optionsImpressionRTFActuelles.charSettingsPourEdition = optionsImpressionRTFActuelles.defaultStyle.charSettings
        optionsImpressionRTFActuelles.styllRTF = New styleRTF
        optionsImpressionRTFActuelles.charSettings = New charactersSettings
        optionsImpressionRTFActuelles.styllRTF.fontStl = Nothing
        optionsImpressionRTFActuelles.styllRTF.fontColor = Color.Black
        optionsImpressionRTFActuelles.charSettings.centerFont = False
        optionsImpressionRTFActuelles.charSettings.modifierPositionX_Li = 0
        optionsImpressionRTFActuelles.charSettings.modifierPositionX_Ri = 0
        optionsImpressionRTFActuelles.styllRTF.indexFontActuelle = 0
        estTableau = False
        estFooter = False
        If (structureRtfCeRtf.posFinPolices < structureRtfCeRtf.texteEnteteRTF.Length) Then
            Dim rtfTexteTmp As String = structureRtfCeRtf.texteEnteteRTF.Substring(structureRtfCeRtf.posFinPolices, structureRtfCeRtf.texteEnteteRTF.Length - structureRtfCeRtf.posFinPolices)
            While rtfTexteTmp.Length > 0
                getFontModification(False, rtfTexteTmp, optionsImpressionRTFActuelles.styllRTF, optionsImpressionRTFActuelles.charSettings, graphic, idxRTF, decalageY)
                idx = rtfTexteTmp.IndexOf("\")
                If idx = 0 And rtfTexteTmp.Length > 4 Then
                    If rtfTexteTmp.Substring(0, 4) = "\par" Then
                        idx = rtfTexteTmp.IndexOf("\", 3)
                    End If
                End If
                If idx < 0 Then
                    Exit While
                Else
                    rtfTexteTmp = rtfTexteTmp.Substring(idx + 1)
                End If
            End While
        End If
        If optionsImpressionRTFActuelles.defaultFont >= 0 Then
            optionsImpressionRTFActuelles.styllRTF.indexFontActuelle = optionsImpressionRTFActuelles.defaultFont
            optionsImpressionRTFActuelles.styllRTF.nomPolice = optionsImpressionRTFActuelles.listePolicesRtf.Item(optionsImpressionRTFActuelles.styllRTF.indexFontActuelle)
        End If
        alignementTexte = TextAlign.Top
        ' Drawing starts at the first line slot and the first recorded width.
        optionsImpressionRTFActuelles.h(0) = 1
        optionsImpressionRTFActuelles.longueurPr(0) = 1
    End Sub
    ''' <summary>
    ''' Draws one text run at printerX and the current printerY, page-relative, and consumes one
    ''' recorded width from longueurPr.
    ''' </summary>
    Public Sub imprimerTexte(ByRef graphic As clImpression, ByVal printerX As Single, ByRef textToPrint As String)
        ' Each draw consumes the next recorded width, so drawing and measuring must produce runs
        ' in the same order.
        optionsImpressionRTFActuelles.longueurPr(0) = optionsImpressionRTFActuelles.longueurPr(0) + 1
        Dim margeTemp As RectangleF = graphic.getMarginBounds
        Dim bounderesTemp As RectangleF = graphic.getBounds
        ' Table text uses the whole page bounds and ignores the font-height offset, so that wide
        ' tables are not clipped.
        If estTableau Then
            Dim stringFormat As New StringFormat
            If alignementTexte = TextAlign.VerticalLeft Or alignementTexte = TextAlign.VerticalRight Then
                stringFormat.FormatFlags = StringFormatFlags.DirectionVertical
            Else
                stringFormat.FormatFlags = 0
            End If
            'Pour que les bordures du tableau puissent s'imprimer (la longeur totale peut dépasser la feuille d'impression), on prend toute la page graphique
            graphic.drawStringFormat(textToPrint, printerFont, printerClBrush, _TwipsToPixelsX(printerX) + bounderesTemp.Left, _TwipsToPixelsY(printerY - optionsImpressionRTFActuelles.decalagePageY), stringFormat)
        Else
            ' Justified text is spread from its measured width to the right edge of the margin
            ' area.
            If optionsImpressionRTFActuelles.charSettings.justifyFont Then
                drawStringJustified(graphic, textToPrint, printerFont, printerClBrush, CInt(_TwipsToPixelsX(printerX) + bounderesTemp.Left), CType(_TwipsToPixelsY(printerY - optionsImpressionRTFActuelles.decalagePageY) + decalageHauteurFont, Integer), CInt(_TwipsToPixelsX(optionsImpressionRTFActuelles.longueurPr(optionsImpressionRTFActuelles.longueurPr(0)))), graphic.getTotalSize.Width - margeTemp.Width - bounderesTemp.Left)
            Else
                graphic.drawStringPos(textToPrint, printerFont, printerClBrush, _TwipsToPixelsX(printerX) + bounderesTemp.Left, _TwipsToPixelsY(printerY - optionsImpressionRTFActuelles.decalagePageY) + decalageHauteurFont)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Wraps textToPrint word by word at the page's right margin or at the current column edge: it
    ''' prints the part that fits, moves down one line and recurses on the rest. Returns False only
    ''' when drawing outside a header or footer with the cursor already below the printable area;
    ''' decalageY accumulates the height of the lines it adds.
    ''' </summary>
    Public Function PrintTextMultiLignes(ByRef graphic As clImpression, ByRef textToPrint As String, ByRef printerX As Single, ByRef decalageY As Integer, ByRef default_font As Font, ByVal pourMesure As Boolean, ByVal centrer As Boolean) As Boolean
        Dim longueur As Single = _PixelsToTwipsX(graphic.measureStringFormat(textToPrint, printerFont, 2000, New StringFormat(StringFormatFlags.MeasureTrailingSpaces)).Width)
        Dim newColonne As Boolean = False
        ' In a table without widths, a column with no width is given the page's right margin; in a
        ' sized table, text for a zero-width column is skipped and reported as done.
        If estTableau Then
            If tabInfosList(indexTableau).tableauSansTaille Then
                If tabInfosList(indexTableau).taillesColonnesTableau.Length > tabInfosList(indexTableau).colonneActuelleTableau Then
                    If tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).colonneActuelleTableau) = 0 Then
                        newColonne = True
                    End If
                Else
                    newColonne = True
                End If
            Else
                ' In a sized table, the current column's width slot must exist.
                If tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).colonneActuelleTableau) = 0 Then
                    Return True
                End If
            End If
        End If
        ' Line feeds are not content here.
        textToPrint = textToPrint.Replace(vbLf, "")
        If Not pourMesure Then
            ' A cursor already past the bottom means the page is full and the text has to go on
            ' the next page.
            If printerY - optionsImpressionRTFActuelles.decalagePageY > _PixelsToTwipsY(graphic.getTotalSize.Height - graphic.getMarginBounds.Height - default_font.Height) Then
                If Not estSubHeaderFooter Then
                    Return False
                End If
            End If
        End If
        Dim sizeTotalePage As SizeF = graphic.getTotalSize
        Dim margeTemp As RectangleF = graphic.getMarginBounds
        Dim bounderesTemp As RectangleF = graphic.getBounds
        ' Right margin position in twips: page width minus margin width minus the left margin.
        Dim margeDroite As Single = _PixelsToTwipsX(graphic.getTotalSize.Width - margeTemp.Width - margeTemp.Left)
        Dim maxX As Single = margeDroite
        Dim maxXSave As Single = maxX
        ' In a cell, the limit becomes the column's right edge, and maxXSave holds the column's
        ' own width for centring.
        If estTableau And Not newColonne Then
            maxX = tabInfosList(indexTableau).posXTableau + tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).colonneActuelleTableau)
            maxXSave = tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).colonneActuelleTableau)
            If (tabInfosList(indexTableau).colonneActuelleTableau > 0) Then
                maxXSave = CType(maxXSave - tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).colonneActuelleTableau - 1), Integer)
            End If
        End If
        'Si la longueur du texte est inferieur à la taille de ligne et que printerX+ Longueur ne dépasse pas la limite droite de la zone d'impression, on ecrit le texte en une seule ligne
        If printerX + longueur <= maxX Or (estTableau And (alignementTexte = TextAlign.VerticalLeft Or alignementTexte = TextAlign.VerticalRight)) Then
            ' Text that fits, or vertical cell text, is printed as one line.
            GoTo imprLigneCourante
        End If
        ' Greedy fit: words are added while the line up to and including the next word still ends
        ' before the limit.
        Dim tabStr() As String = textToPrint.Split(" ")
        Dim strReturn As String = ""
        Dim longueurOp As Single = 0
        Dim i As Int16 = 0
        ' i ends at the index of the first word that did not fit.
        While True
            Dim stringToAdd As String = ""
            If (i > 0) Then
                stringToAdd = " "
            End If
            stringToAdd = stringToAdd & tabStr(i)
            Dim longueurTmp As Single = _PixelsToTwipsX(graphic.measureStringFormat(strReturn + stringToAdd, printerFont, 2000, New StringFormat(StringFormatFlags.MeasureTrailingSpaces)).Width)
            If printerX + longueurTmp <= maxX Then
                longueurOp = longueurTmp
                strReturn = strReturn & stringToAdd
                i += 1
                If i >= tabStr.Length Then
                    Exit While
                End If
            Else
                Exit While
            End If
        End While
        ' When not even the first word fits at the left indent, the whole text is printed on this
        ' line, so that a single long word cannot recurse forever.
        If printerX = optionsImpressionRTFActuelles.charSettings.modifierPositionX_Li Then
            If strReturn.Length = 0 Then
                If pourMesure Then
                    inc_longueur(getLongueurTexte(graphic, textToPrint.Replace(" ", "")))
                Else
                    Dim printerXCentre As Single = printerX
                    If centrer Then
                        ' Centring: column midpoint minus half the right indent minus half the
                        ' text width.
                        printerXCentre = printerX + (maxXSave / 2) - (optionsImpressionRTFActuelles.charSettings.modifierPositionX_Ri / 2) - CType(longueur / 2, Single)
                    End If
                    imprimerTexte(graphic, printerXCentre, textToPrint)
                End If
                Return True
            End If
        End If

        ' Measuring records the width of the fitted part with spaces removed, matching what
        ' getLongueurTexte returns for it.
        If strReturn.Length > 0 Then
            If pourMesure Then
                inc_longueur(getLongueurTexte(graphic, strReturn.Replace(" ", "")))
            Else
                Dim printerXCentre As Single = printerX
                If centrer Then
                    printerXCentre = printerX + (maxXSave / 2) - (optionsImpressionRTFActuelles.charSettings.modifierPositionX_Ri / 2) - CType(longueurOp / 2, Single)
                End If
                imprimerTexte(graphic, printerXCentre, strReturn)
            End If
        End If
        baseHauteurFont = printerFont.Height
        decalageHauteurFont = 0
        ' The continuation line starts at the left indent, or at the cell's left edge plus padding
        ' in a table.
        printerX = optionsImpressionRTFActuelles.charSettings.modifierPositionX_Li
        If printerX < 0 Then
            printerX = 0
        End If
        ' In a cell, if even the first word does not fit at the cell's start, the whole text is
        ' printed there for the same reason as above.
        If estTableau Then
            printerX = tabInfosList(indexTableau).posXTableau + tabInfosList(indexTableau).margeGaucheTableau
            If tabInfosList(indexTableau).colonneActuelleTableau > 0 Then
                printerX += tabInfosList(indexTableau).taillesColonnesTableau(tabInfosList(indexTableau).colonneActuelleTableau - 1)
            End If
            Dim longueur1 As Single = graphic.measureStringFormat(tabStr(0), printerFont, 2000, New StringFormat(StringFormatFlags.MeasureTrailingSpaces)).Width
            ' longueur1 is in pixels and is converted to twips for the comparison.
            If printerX + (_PixelsToTwipsX(longueur1)) > maxX Then 'La coupe de la chaine n'est pas également respectée
                If pourMesure Then
                    inc_longueur(getLongueurTexte(graphic, textToPrint.Replace(" ", "")))
                Else
                    Dim printerXCentre As Single = printerX
                    If centrer Then
                        printerXCentre = printerX + (maxXSave / 2) - (optionsImpressionRTFActuelles.charSettings.modifierPositionX_Ri / 2) - CType(longueur / 2, Single)
                    End If
                    imprimerTexte(graphic, printerXCentre, textToPrint)
                End If
                Return True
            End If
        End If
        ' One line advance: font height plus 2 pixels in twips, minus 50 twips.
        Dim sautLigne As Single = _PixelsToTwipsY(printerFont.Height + 2) - 50 'Warning : Le - 50 est pour corriger le pb4695
        If pourMesure Then
        Else
            printerY += sautLigne
        End If
        ' decalageY accumulates in both modes; only drawing moves printerY here, while measuring
        ' adds the height through the caller.
        decalageY += sautLigne
        textToPrint = ""
        ' Rebuilds the words that did not fit, starting at word i.
        For j As Integer = i To tabStr.Length - 1
            If j > i Then
                textToPrint += " "
            End If
            textToPrint += tabStr(j)
        Next
        ' Each recursion handles one more line of the remaining words.
        Return PrintTextMultiLignes(graphic, textToPrint, printerX, decalageY, default_font, pourMesure, centrer)
imprLigneCourante:
        If pourMesure Then
            inc_longueur(getLongueurTexte(graphic, textToPrint.Replace(" ", "")))
        Else
            ' Drawing also counts the single line's height in decalageY, using the same advance as
            ' a wrapped line.
            decalageY = CType(decalageY + _PixelsToTwipsY(printerFont.Height + 2) - 50, Integer)
            Dim printerXCentre As Single = printerX
            If centrer Then
                printerXCentre = printerX + (maxXSave / 2) - (optionsImpressionRTFActuelles.charSettings.modifierPositionX_Ri / 2) - CType(longueur / 2, Single)
            End If
            imprimerTexte(graphic, printerXCentre, textToPrint)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Draws words with equal extra gaps so that the line fills the width from lengthOri to
    ''' lenTotal; the values are in pixels.
    ''' </summary>
    Public Sub drawStringJustified(ByRef graphic As clImpression, ByVal texte As String, ByVal printerFont As Font, ByVal printerBrush As clBrush, ByVal x As Integer, ByVal y As Integer, ByVal lengthOri As Integer, ByVal lenTotal As Integer)
        texte = RTrim(texte)
        Dim tabString() As String = texte.Split(" ")
        Dim posX As Double = x
        ' The extra space is shared among the gaps between words. lenTotal 500, lengthOri 400 and
        ' 5 words give 25 pixels per gap; a single word divides by zero, which gives Infinity for
        ' a Double.
        Dim incX As Double = ((CType((lenTotal - lengthOri), Double)) * 1.0 / (tabString.Length - 1))
        ' A gap larger than the font height (including Infinity) is drawn as ordinary text, which
        ' keeps short last lines unstretched.
        If incX > printerFont.Height Then
            graphic.drawStringPos(texte, printerFont, printerBrush, x, y)
            Exit Sub
        End If
        For i As Integer = 0 To tabString.Length - 1
            graphic.drawStringPos(tabString(i), printerFont, printerBrush, CType(posX, Single), y)
            ' Each word advances by its corrected width, converted to pixels, plus the shared gap.
            posX = posX + _TwipsToPixelsX(getLongueurTexte(graphic, tabString(i))) + incX
        Next i
    End Sub
End Class
