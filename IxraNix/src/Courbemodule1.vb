' Plots measurement values against age on a PictureBox, taking scales, colours and reference
' curves from an INI file and measurement rows from a DAO database. tracecourbe checks its inputs,
' builds the query, fills the module-level tables through rmptableaujc and rmptableaucorpu, and
' sets the form title. initaxe runs with a paint event: it picks an age-banded INI section, loads
' it into the shared scale fields with cbconstante and converts them with initvar. It then draws
' the reference curves through cbminmax, followed by the grid and the frame. The determine*
' functions reverse that mapping from drawing units back to values, and the supprimepoint*
' routines remove rows from the tables in place.
Option Explicit On
Imports DAO
Imports Microsoft.VisualBasic.Compatibility.VB6

Module Courbemodule1

    ''' <summary>
    ''' Sizes of the measurement tables: dimtabp for weight, dimtabt for height, dimtabc for
    ''' corpulence and dimtabn for the crane table. rmptableaujc and rmptableaucorpu set each one to
    ''' the index of the trailing zero row. The supprimepoint* routines lower them by one for each
    ''' removed row. VB applies As Double to every name in the list, so all five are Double.
    ''' </summary>
    Public dimtab, dimtabp, dimtabt, dimtabc, dimtabn As Double ' d1.9

    ''' <summary>
    ''' Left margin in drawing units. It is added to every x that is drawn and subtracted again in
    ''' determineagejc.
    ''' </summary>
    Public decalegauche As Integer = 30
    ''' <summary>
    ''' Top margin in drawing units. Plotted y values and grid lines are offset by it, and
    ''' determinepoidsjc and determinetaillejc remove it when turning a position back into a value.
    ''' </summary>
    Public decalehaut As Integer = 40
    ''' <summary>
    ''' Drawing units per axis unit: an INI value v becomes v × 15 units, so Xmax 24 gives an axis
    ''' 360 units long.
    ''' </summary>
    Public Const pasenti As Double = 15       ' pas de 0,5

    ''' <summary>
    ''' Scale state filled by cbconstante from the curve section and then converted in place by
    ''' initvar. absmax and ordomax are the axis lengths in drawing units; stepc and stepa are the
    ''' grid spacing in axis units. cbminmax, legaxe, initaxe, affichetraitmax and the determine*
    ''' functions all read these, so cbconstante and initvar must run first.
    ''' </summary>
    Dim absmax, ordomax, stepc, stepa As Double
    ''' <summary>
    ''' stepoa and stepoo hold the XO and YO origins and stepo the nbpartio division count. decaly
    ''' widens the x range of the scale transform by decaly × 15, and cb selects the reference
    ''' sections that initaxe draws.
    ''' </summary>
    Dim stepoa, stepoo, stepo, cx1, cx2, decaly, cb As Short
    ''' <summary>
    ''' Last word of the window title, set by tracecourbe from the age: mois, jour or empty.
    ''' </summary>
    Public chainefin As String ' pour creer chaine fin
    ''' <summary>
    ''' Raw Ymax of the loaded section. It is kept unconverted so that initaxe can label the y grid
    ''' from the top value downward.
    ''' </summary>
    Dim lpas As Double ' pas de 0.5 cm
    ''' <summary>
    ''' Widens the y range of initaxe's scale transform by decal × 15 units.
    ''' </summary>
    Dim decal As Short
    ''' <summary>
    ''' laretour2 is set to 3 by initaxe when the loaded section has no scale, and reset to 0 by
    ''' tracecourbe.
    ''' </summary>
    Dim laretour, laretour2 As Object
    Dim cercle As Double

    ''' <summary>
    ''' Loads one curve section's scale settings into the module fields; GetPrivateProfileInt
    ''' returns the given default when a key is absent. Ymax feeds three fields: lpas and stepc keep
    ''' it as is, and ordomax multiplies it by 15. Xmax × 15 gives absmax. With Xmax 24 and Ymax 100
    ''' this leaves absmax 360, ordomax 1500 and stepc 100 until initvar converts them.
    ''' </summary>
    Public Sub cbconstante(ByVal namecourbe As String, ByVal file_name As String) ' d1.15
#Disable Warning BC42016 ' La conversion de type '1' en type 'Short' peut entraîner une perte de données.
        lpas = GetPrivateProfileInt(namecourbe, "Ymax", 100, file_name)
#Disable Warning BC42016 ' La conversion de type '1' en type 'Short' peut entraîner une perte de données.
        absmax = GetPrivateProfileInt(namecourbe, "Xmax", 100, file_name) * pasenti
#Disable Warning BC42016 ' La conversion de type '1' en type 'Short' peut entraîner une perte de données.
        stepc = GetPrivateProfileInt(namecourbe, "Ymax", 100, file_name)
        ' XO and YO default to 0, so a section without them starts both axes at zero.
        stepoa = GetPrivateProfileInt(namecourbe, "XO", 0, file_name)
        stepoo = GetPrivateProfileInt(namecourbe, "YO", 0, file_name)
#Disable Warning BC42016 ' La conversion de type '1' en type 'Double' peut entraîner une perte de données.
        ordomax = GetPrivateProfileInt(namecourbe, "Ymax", 100, file_name) * pasenti
        stepo = GetPrivateProfileInt(namecourbe, "nbpartio", 10, file_name)
        stepa = GetPrivateProfileInt(namecourbe, "stepa", 5, file_name)
        decal = GetPrivateProfileInt(namecourbe, "decal", 5, file_name)
        decaly = GetPrivateProfileInt(namecourbe, "decaly", 5, file_name)
#Disable Warning BC42016 ' La conversion de type 'Long' en type 'Short' peut entraîner une perte de données.
        cx1 = GetPrivateProfileInt(namecourbe, "cx1", 3, file_name)
        cx2 = GetPrivateProfileInt(namecourbe, "cx2", 8, file_name)
        ' cb picks which numbered courbe sections initaxe draws as reference curves. The default 0
        ' matches none of 1 to 100, so no reference curve is drawn for the four built-in types.
        cb = GetPrivateProfileInt(namecourbe, "cb", 0, file_name)
    End Sub

    ' Ramene les variables en pixel
    Public Sub initvar(ByRef stepc As Integer, ByRef stepo As Integer, ByRef stepoo As Integer, ByRef stepoa As Integer, ByRef ordomax As Integer, ByRef absmax As Integer)
        ' Turns stepc into the y grid step in axis units and shortens both axes by their origin.
        ' With Ymax 100, YO 40 and nbpartio 10, stepc = 60 / 10 = 6 and ordomax = 1500 − 600 =
        ' 900. Callers pass module fields of other types ByRef, so VB converts them to Integer on
        ' entry and back on return. stepo must not be 0.
        stepc = (stepc - stepoo) / stepo
        ordomax = ordomax - (stepoo * pasenti)
        absmax = absmax - (stepoa * pasenti)
    End Sub

    'Ajout de labelaxe Courbe d1.9
    Public Sub labelaxe(ByVal desti As Object, ByVal file_name As String)
        Dim apres As String
        Dim value2 As New FixedLengthString(400)
        Dim t As Integer

        ' Applies the legend font from [courbecolor] to the late-bound target. The size comes from
        ' legendesize (10 by default) and the face from legendename. Bold comes from legendebold,
        ' whose text ("true" by default) is converted to Boolean on assignment.
        desti.FontSize = GetPrivateProfileInt("courbecolor", "legendesize", 10, file_name)

        t = GetPrivateProfileString("courbecolor", "legendename", "Ariel", value2.Value, 400, file_name)
        ' GetPrivateProfileString returns the count of characters copied, so Left$ cuts the fixed
        ' 400-character buffer down to the value read.
        apres = Left$(value2.Value, t)
        desti.FontName = apres
#Disable Warning BC42016 ' La conversion de type 'Long' en type 'Single' peut entraîner une perte de données.
        desti.FontSize = GetPrivateProfileInt("courbecolor", "legendesize", 10, file_name)

        t = GetPrivateProfileString("courbecolor", "legendebold", "true", value2.Value, 400, file_name)
        apres = Left$(value2.Value, t)
        desti.FontBold = apres
    End Sub

    ' d1.9
    Public Sub inicar(ByVal desti As Object)
    End Sub

    ' d1.9
    Public Sub legaxe(ByVal typcourbe As String, ByVal ddnai As Object, ByVal desti As Object, ByVal ordi As Double, ByVal file_name As String, ByVal strcourbe As String)
        Dim retour, coul2 As String
        Dim t, lcolor, nbpc, i1, i2 As Integer
        Dim value As New FixedLengthString(400)
        Dim value2 As New FixedLengthString(400)

        ' The [LGabsixe] libelle text decides the x-axis caption below. The exact text age picks
        ' one of Label4 to Label6 by ddnai; any other text is copied into Label7 and printed.
        t = GetPrivateProfileString("LGabsixe", "libelle", "", value.Value, 400, file_name)
        retour = Left$(value.Value, t)

        ' Each branch places the y-axis caption left of the origin, at −cuxlabel (500 by default)
        ' and cuylabel, both read from the curve's own section. Poids and Corpulence print Label1,
        ' Taille prints Label2 and every other type prints Label3.
        Select Case typcourbe
            Case "Poids"
#Disable Warning BC42016 ' La conversion de type 'Long' en type 'Single' peut entraîner une perte de données.
                desti.CurrentX = (0 - GetPrivateProfileInt(strcourbe, "cuxlabel", 500, file_name))
#Disable Warning BC42016 ' La conversion de type 'Long' en type 'Single' peut entraîner une perte de données.
                desti.CurrentY = GetPrivateProfileInt(strcourbe, "cuylabel", 000, file_name)
                labelaxe(desti, file_name)
                desti.Print(interface_Renamed.Label1)
                inicar(desti)

            Case "Taille"
#Disable Warning BC42016 ' La conversion de type 'Long' en type 'Single' peut entraîner une perte de données.
                desti.CurrentX = (0 - GetPrivateProfileInt(strcourbe, "cuxlabel", 500, file_name))
#Disable Warning BC42016 ' La conversion de type 'Long' en type 'Single' peut entraîner une perte de données.
                desti.CurrentY = GetPrivateProfileInt(strcourbe, "cuylabel", 000, file_name)
                labelaxe(desti, file_name)
                desti.Print(interface_Renamed.Label2)
                inicar(desti)

            Case "Corpulence"
#Disable Warning BC42016 ' La conversion de type 'Long' en type 'Single' peut entraîner une perte de données.
                desti.CurrentX = (0 - GetPrivateProfileInt(strcourbe, "cuxlabel", 500, file_name))
#Disable Warning BC42016 ' La conversion de type 'Long' en type 'Single' peut entraîner une perte de données.
                desti.CurrentY = GetPrivateProfileInt(strcourbe, "cuylabel", 000, file_name)
                labelaxe(desti, file_name)
                desti.Print(interface_Renamed.Label1)
                inicar(desti)

            Case Else
#Disable Warning BC42016 ' La conversion de type 'Long' en type 'Single' peut entraîner une perte de données.
                desti.CurrentX = (0 - GetPrivateProfileInt(strcourbe, "cuxlabel", 500, file_name))
#Disable Warning BC42016 ' La conversion de type 'Long' en type 'Single' peut entraîner une perte de données.
                desti.CurrentY = GetPrivateProfileInt(strcourbe, "cuylabel", 000, file_name)
                labelaxe(desti, file_name)
                desti.Print(interface_Renamed.Label3)
                inicar(desti)
        End Select

        ' The x caption always goes at absmax + maxplus (400 by default) and at −ordomax. With
        ' ddnai 500 the first test fails and the second (over 90, at most 1080) prints Label5.
        If retour = "age" Then
            If ddnai <= 90 Then
                desti.CurrentX = absmax + (GetPrivateProfileInt(strcourbe, "maxplus", 400, file_name))
                desti.CurrentY = -ordomax
                labelaxe(desti, file_name)
                desti.Print(interface_Renamed.Label4)
                inicar(desti)
            End If

            If ddnai > 90 And ddnai <= 360 * 3 Then

                desti.CurrentX = absmax + (GetPrivateProfileInt(strcourbe, "maxplus", 400, file_name))
                desti.CurrentY = -ordomax
                labelaxe(desti, file_name)

                desti.Print(interface_Renamed.Label5)
                inicar(desti)
            End If

            If ddnai > 360 * 3 Then
                desti.CurrentX = absmax + (GetPrivateProfileInt(strcourbe, "maxplus", 400, file_name))
                desti.CurrentY = -ordomax
                labelaxe(desti, file_name)

                desti.Print(interface_Renamed.Label6)
                inicar(desti)
            End If
        Else
            desti.CurrentX = absmax + (GetPrivateProfileInt(strcourbe, "maxplus", 400, file_name))
            desti.CurrentY = -ordomax
            labelaxe(desti, file_name)

            ' The label text is replaced by the libelle, so the printed caption shows the INI
            ' text.
            interface_Renamed.Label7.Text = retour
            desti.Print(interface_Renamed.Label7)
            inicar(desti)
        End If
    End Sub

    ''' <summary>
    ''' Builds a query string: the text stored under appname/keyname, then numid, then ORDER BY and
    ''' vartri. With a stored text S, numid 42 and vartri x, the result is S42 ORDER BY x, so the
    ''' stored text must end where a value can follow. An absent key yields only the appended part.
    ''' </summary>
    Public Function recupevaleur(ByVal appname As String, ByVal keyname As String, ByVal filename As String, ByVal numid As Object, ByVal vartri As Object) As String
        Dim value2 As New FixedLengthString(2000)
        Dim retour As String
        Dim t As Integer

        retour = ""
        t = GetPrivateProfileString(appname, keyname, "", value2.Value, 2000, filename)
        retour = Left$(value2.Value, t) & numid & " " & "ORDER BY" & " " & vartri
        Return retour
    End Function

    ' sub GetPrivateProfileString : GetPrivateProfilesingle

    Public Function GetPrivateProfilesingle(ByRef section As String, ByRef cle As String, ByRef defaut As Object, ByRef fichier As String) As Single
        Dim buffer As New FixedLengthString(15)
        Dim nsize As Integer

        ' The buffer holds 15 characters including the terminating null, so values longer than 14
        ' characters are cut. The default is passed as text: Str(400) is " 400" with a leading
        ' space, which Trim$ removes.
        buffer.Value = Space(15)
        nsize = GetPrivateProfileString(section, cle, Trim$(Str(defaut)), buffer.Value, 15, fichier)

        ' An empty result, or text that IsNumeric rejects, gives 0. Otherwise the text is
        ' converted to Single under the current culture, the same rules IsNumeric applied. With a
        ' missing key and default 400, the function therefore returns 400.
        If nsize = 0 Then '!!nettoie buffer
            GetPrivateProfilesingle = 0.0
        ElseIf IsNumeric(Left$(buffer.Value, nsize)) Then
#Disable Warning BC42016 ' La conversion de type 'String' en type 'Single' peut entraîner une perte de données.
            GetPrivateProfilesingle = Left$(buffer.Value, nsize)
        Else
            GetPrivateProfilesingle = 0.0
        End If
    End Function


    ' function trace davantage detaillee dans le code
    Public Sub cbminmax(ByVal desobj As PictureBox, ByVal nomcourbe As String, ByVal filename As String, ByVal hordo As Double, ByVal minla As Short, ByRef inisexe As String, ByVal e As System.Windows.Forms.PaintEventArgs, ByVal wpen As Pen)
        Dim wcx1, wcx2 As String
        Dim t, i1, nb As Integer
        Dim value2 As New FixedLengthString(400)
        Dim x, x1, x2 As Double
        Dim organe, pcmin, pcmax, pcstep As Single
        Dim wpc() As Single
        Dim nbpc As Single ' d2.04 remplace integer par single
        Dim nbpoidsconstante As Single
        Dim cpwpen As New Pen(Color.Black)
        Dim tks_nbp As Single
        Dim tab_poidconstante() As Single

        ' d2.23
        pcmin = GetPrivateProfileInt(nomcourbe, "pcmin" & Trim(Str(GetPrivateProfileInt("courbeoptions", "typecourbe", 0, filename))), GetPrivateProfileInt("courbeoptions", "pcmin" & Trim(Str(GetPrivateProfileInt("courbeoptions", "typecourbe", 0, filename))), -50, filename), filename)
        ' The range is symmetric around 0. With the defaults pcmin −50 and pcstep 25, the loop
        ' below draws curves for −50, −25, 0, 25 and 50.
        pcmax = 0 - pcmin
        pcstep = GetPrivateProfileInt(nomcourbe, "pcstep" & Trim(Str(GetPrivateProfileInt("courbeoptions", "typecourbe", 0, filename))), GetPrivateProfileInt("courbeoptions", "pcstep" & Trim(Str(GetPrivateProfileInt("courbeoptions", "typecourbe", 0, filename))), 25, filename), filename)

        ' wpc lists nbpc curve values that are left without points. Index 0 is unused, since the
        ' loop fills 1 to nbpc.
        nbpc = GetPrivateProfileInt(nomcourbe, "nbpc" & Trim(Str(GetPrivateProfileInt("courbeoptions", "typecourbe", 0, filename))), GetPrivateProfileInt("courbeoptions", "nbpc" & Trim(Str(GetPrivateProfileInt("courbeoptions", "typecourbe", 0, filename))), 0, filename), filename)
        ReDim wpc(nbpc)
        For i1 = 1 To nbpc
            wpc(i1) = GetPrivateProfileInt(nomcourbe, "pc" & Trim(Str(GetPrivateProfileInt("courbeoptions", "typecourbe", 0, filename))) & Trim(Str(i1)), GetPrivateProfileInt("courbeoptions", "pc" & Trim(Str(GetPrivateProfileInt("courbeoptions", "typecourbe", 0, filename))) & Trim(Str(i1)), 0, filename), filename)
        Next i1
        ' tab_poidconstante lists tks_nbp curve values that are drawn dash-dot instead of solid.
        tks_nbp = GetPrivateProfileInt(nomcourbe, "nbp" & Trim(Str(GetPrivateProfileInt("courbeoptions", "typecourbe", 0, filename))), GetPrivateProfileInt("courbeoptions", "nbp" & Trim(Str(GetPrivateProfileInt("courbeoptions", "typecourbe", 0, filename))), 0, filename), filename)
        ReDim tab_poidconstante(tks_nbp)

        For i1 = 1 To tks_nbp
            tab_poidconstante(i1) = GetPrivateProfileInt(nomcourbe, "po" & Trim(Str(GetPrivateProfileInt("courbeoptions", "typecourbe", 0, filename))) & Trim(Str(i1)), GetPrivateProfileInt("courbeoptions", "po" & Trim(Str(GetPrivateProfileInt("courbeoptions", "typecourbe", 0, filename))) & Trim(Str(i1)), 0, filename), filename)
        Next i1
        If GetPrivateProfileInt("courbeoptions", "typecourbe", 0, filename) = 1 Then
        End If

        'CONSTRUCTION DES COURBES
        On Error Resume Next
        ' On Error Resume Next is active, so any failing statement is skipped. This includes a
        ' DrawLines call on a curve with fewer than two points, so one bad curve does not stop the
        ' others.
        For organe = pcmin To pcmax Step pcstep
            Dim tab_pt() As PointF
            ' A variable declared inside a VB loop body keeps its value between iterations, so the
            ' point array is cleared here to start each curve empty.
            tab_pt = Nothing

            ' minla picks the curve colour. A value of 1 uses colormin and any value other than 1
            ' or 2 uses colorcb, both as QBColor indexes. A value of 2 reads colorptset as a raw
            ' Win32 colour, first from the sex-specific section such as courbecolorF, then from
            ' [courbecolor].
            If minla = 1 Then
                cpwpen.Color = ColorTranslator.FromWin32(QBColor(GetPrivateProfileInt("courbecolor", "colormin", QBColor(GetPrivateProfileInt("courbecolor", "colormin", 0, filename)), filename)))
            ElseIf minla = 2 Then
                cpwpen.Color = ColorTranslator.FromWin32(GetPrivateProfileInt("courbecolor" & inisexe, "colorptset", GetPrivateProfileInt("courbecolor", "colorptset", 0, filename), filename))

            Else
                cpwpen.Color = ColorTranslator.FromWin32(QBColor(GetPrivateProfileInt("courbecolor", "colorcb", QBColor(GetPrivateProfileInt("courbecolor", "colorcb", 0, filename)), filename)))
            End If

            ' Points come from the X1n and X2n keys of the curve section, for n from 1 to [point]
            ' nbpoint (20 by default). The first missing X1n ends the curve.
            For i1 = 1 To GetPrivateProfileInt("point", "nbpoint", 20, filename)

                For nb = 1 To nbpc
                    ' If the loop finds no match, nb ends at nbpc + 1. So nb <= nbpc means organe
                    ' is listed in wpc, and the point loop ends before this curve gets any point.
                    If organe = (wpc(nb)) Then Exit For
                Next
                If nb <= nbpc Then Exit For ' ce point ne figure pas dans cette courbe

                wcx1 = "X1" & CStr(i1)
                wcx2 = "X2" & CStr(i1)
                t = GetPrivateProfileString(nomcourbe, wcx1, "", value2.Value, 400, filename)
                If t = 0 Then Exit For

                ' d2.35
                x = GetPrivateProfilesingle(nomcourbe, wcx1, 0, filename)
                ' X2 is scaled by the curve's value taken as a percentage. X2 20 with organe 25
                ' gives 20 × 1.25 = 25, and with −50 it gives 10. X1 is used as is, with default
                ' 0; X2 defaults to 400 only when the key is absent.
                x2 = GetPrivateProfilesingle(nomcourbe, wcx2, 400, filename) * (1 + (organe / 100))

                cpwpen.Width = 1
                cpwpen.DashStyle = Drawing2D.DashStyle.Solid
                ' The dash style is reset to solid for each point and switched to dash-dot when
                ' organe is in tab_poidconstante. Whatever setting holds when DrawLines runs
                ' applies to the whole curve.
                For nb = 1 To tks_nbp
                    If organe = (tab_poidconstante(nb)) Then
                        cpwpen.DashStyle = Drawing2D.DashStyle.DashDot
                        Exit For
                    End If
                Next

                ' The array grows by one element per point, starting at index 0, so the points
                ' keep the order of their key numbers.
                If tab_pt Is Nothing Then
                    ReDim Preserve tab_pt(0)
                Else
                    ReDim Preserve tab_pt(UBound(tab_pt) + 1)
                End If


                With tab_pt(UBound(tab_pt))

#Disable Warning BC42016 ' La conversion de type 'Double' en type 'Single' peut entraîner une perte de données.
                    ' With XO 0, x = 10 lands at 10 × 15 + 30 = 180 drawing units.
                    .X = CInt((x - stepoa) * pasenti + decalegauche)
#Disable Warning BC42016 ' La conversion de type 'Double' en type 'Single' peut entraîner une perte de données.
                    ' Screen Y grows downward, so larger values are subtracted from hordo.
                    ' With hordo 1500, YO 0 and x2 = 20, the point lands at 1500 - 300 + 40 = 1240.
                    ' CInt rounds the value before it is stored as Single.
                    .Y = CInt(hordo - ((x2 - stepoo) * pasenti) + decalehaut)

                End With

            Next i1
            ' All points of one curve are drawn as a single connected polyline with the pen
            ' settings chosen above.
            e.Graphics.DrawLines(cpwpen, tab_pt)
        Next organe
        cpwpen.Dispose()
    End Sub

    ''' <summary>
    ''' Sets up and draws the chart for one paint. It chooses the curve section from iniage, sex and
    ''' type, loads and converts its scale, and scales the Graphics to the PictureBox. It then draws
    ''' the reference curves, the grid with labels, and the frame. The return value is never
    ''' assigned, so it is always 0; an empty scale is reported only by setting laretour2 to 3.
    ''' </summary>
    Public Function initaxe(ByRef desobj As PictureBox, ByVal iniage As Object, ByVal inisexe As String, ByVal initypcourbe As String, ByVal file_name As String, ByVal e As System.Windows.Forms.PaintEventArgs) As Short ' d2.00

        Dim typcourbeused, c1, mois As Double
        Dim i1 As Short
        Dim chainepoids, chainetaille, chainecorpu, chainecrane, chainetypcourbe As String
        Dim t As Integer
        Dim value As New FixedLengthString(400)
        Dim chainegraduation As String
        Dim ratio As Double
        Dim valratio As String
        Dim value2 As New FixedLengthString(400)
        Dim c2 As Integer
        Dim unite As String
        Dim ages As Object
        Dim coulcb, i2 As Integer
        Dim cpwpen As New Pen(Color.Black) ' d2.35
        Dim grafont As New Font("MS Sans Serif", 10, FontStyle.Regular)
        Dim cercle As Integer

        cpwpen.Width = 2

        Select Case initypcourbe
            Case "Crane"
                For i2 = 1 To 100
                    ' Age bands are read from the type's own section as agedebpN and agefinpN
                    ' (agedebtN and agefintN for Taille). A band matches when agedeb ≤ iniage <
                    ' agefin, and both keys default to 100, so a missing band can never match. The
                    ' first match wins. If none matches, cbconstante is not called and the scale
                    ' fields keep the values from the previous call.
                    If (iniage >= GetPrivateProfileInt(initypcourbe, "agedebp" & Trim(Str(i2)), 100, file_name) And iniage < GetPrivateProfileInt(initypcourbe, "agefinp" & Trim(Str(i2)), 100, file_name)) Then
                        ' Inside a matched band, an iniage from 3240 up to 7920 overrides the
                        ' index, whatever band matched: 4 for F and 5 for H. For example, iniage
                        ' 4000 for H loads courben5.
                        If iniage >= 3240 And iniage < 7920 And inisexe = "F" Then '9
                            i2 = 4
                        End If
                        If iniage >= 3240 And iniage < 7920 And inisexe = "H" Then '108
                            i2 = 5
                        End If
                        ' Exactly one of Label4, Label5 or Label6 is made visible, by iniage: up
                        ' to 90, over 90 and under 1080, or from 1080. This file only ever sets
                        ' them visible. rmptableaujc reads Label4 to choose days or months.
                        If iniage <= 90 Then
                            interface_Renamed.Label4.Visible = True
                        ElseIf iniage > 90 And iniage < 360 * 3 Then
                            interface_Renamed.Label5.Visible = True
                        Else
                            interface_Renamed.Label6.Visible = True
                        End If
                        cbconstante("courben" & Trim(Str(i2)), file_name)
                        Exit For
                    End If
                Next i2
                chainetypcourbe = "courben" & Trim(Str(i2))
            Case "Poids"
                For i1 = 1 To 100
                    If (iniage >= GetPrivateProfileInt(initypcourbe, "agedebp" & Trim(Str(i1)), 100, file_name) And iniage < GetPrivateProfileInt(initypcourbe, "agefinp" & Trim(Str(i1)), 100, file_name)) Then
                        If iniage >= 3240 And iniage < 7920 And inisexe = "F" Then '9
                            i1 = 4
                        End If
                        If iniage >= 3240 And iniage < 7920 And inisexe = "H" Then '108
                            i1 = 5
                        End If
                        If iniage <= 90 Then
                            interface_Renamed.Label4.Visible = True
                        ElseIf iniage > 90 And iniage < 360 * 3 Then
                            interface_Renamed.Label5.Visible = True
                        Else
                            interface_Renamed.Label6.Visible = True
                        End If
                        cbconstante("courbep" & Trim(Str(i1)), file_name)
                        Exit For
                    End If
                Next i1
                chainetypcourbe = "courbep" & Trim(Str(i1))
            Case "Corpulence"
                For i1 = 1 To 100
                    If (iniage >= GetPrivateProfileInt(initypcourbe, "agedebp" & Trim(Str(i1)), 100, file_name) And iniage < GetPrivateProfileInt(initypcourbe, "agefinp" & Trim(Str(i1)), 100, file_name)) Then
                        ' Corpulence adds two more sex-specific ranges. From 7920 to under 18000
                        ' the index is 6 for F and 8 for H; from 18000 to under 28800 it is 7 for
                        ' F and 9 for H.
                        If iniage >= 3240 And iniage < 7920 And inisexe = "F" Then '9
                            i1 = 4
                        End If
                        If iniage >= 3240 And iniage < 7920 And inisexe = "H" Then '108
                            i1 = 5
                        End If
                        ' d2.04
                        If iniage >= 7920 And iniage < 18000 And inisexe = "F" Then '9
                            i1 = 6
                        End If
                        If iniage >= 7920 And iniage < 18000 And inisexe = "H" Then '108
                            i1 = 8
                        End If
                        If iniage >= 18000 And iniage < 28800 And inisexe = "F" Then '9
                            i1 = 7
                        End If
                        If iniage >= 18000 And iniage < 28800 And inisexe = "H" Then '108
                            i1 = 9
                        End If
                        If iniage <= 90 Then
                            interface_Renamed.Label4.Visible = True
                        ElseIf iniage > 90 And iniage < 360 * 3 Then
                            interface_Renamed.Label5.Visible = True
                        Else
                            interface_Renamed.Label6.Visible = True
                        End If
                        cbconstante("courbec" & Trim(Str(i1)), file_name)
                        Exit For
                    End If
                Next i1
                chainetypcourbe = "courbec" & Trim(Str(i1))
            Case "Taille"
                For i1 = 1 To 100
                    If (iniage >= GetPrivateProfileInt(initypcourbe, "agedebt" & Trim(Str(i1)), 100, file_name) And iniage < GetPrivateProfileInt(initypcourbe, "agefint" & Trim(Str(i1)), 100, file_name)) Then
                        If iniage >= 3240 And iniage < 7920 And inisexe = "F" Then '9
                            i1 = 4
                        End If
                        If iniage >= 3240 And iniage < 7920 And inisexe = "H" Then '108
                            i1 = 5
                        End If
                        If iniage <= 90 Then
                            interface_Renamed.Label4.Visible = True
                        ElseIf iniage > 90 And iniage < 360 * 3 Then
                            interface_Renamed.Label5.Visible = True
                        Else
                            interface_Renamed.Label6.Visible = True
                        End If
                        cbconstante("courbet" & Trim(Str(i1)), file_name)
                        Exit For
                    End If
                Next i1
                chainetypcourbe = "courbet" & Trim(Str(i1))
            Case Else
                ' Any other type names its own section directly, with no age band, and Label7
                ' shows the [LGabsixe] libelle as its x caption.
                chainetypcourbe = initypcourbe
                t = GetPrivateProfileString("LGabsixe", "libelle", "", value2.Value, 400, file_name)
                unite = Left$(value2.Value, t)
                interface_Renamed.Label7.Text = unite
                interface_Renamed.Label7.Visible = True
                cbconstante(initypcourbe, file_name)
        End Select

        ' Module fields start at 0, so on a first call where no band matched, all five stay zero
        ' and the chart is treated as empty. The pen and font are disposed before leaving.
        If stepc = 0 And stepo = 0 And stepoa = 0 And ordomax = 0 And absmax = 0 Then
            laretour2 = 3 ' courbe vide
            cpwpen.Dispose()
            grafont.Dispose()
            Exit Function
        End If

        ' Must come after cbconstante and before everything below, since the scale transform,
        ' cbminmax and the grid all use the converted values.
        initvar(stepc, stepo, stepoo, stepoa, ordomax, absmax)
        c2 = GetPrivateProfileString("courbecoef", "ratio", "", value.Value, 400, file_name)
        valratio = Left$(value.Value, c2)

        If c2 = 0 Then
            ratio = "1,6"
        Else
            ratio = valratio
        End If
        cercle = absmax
        cercle = ordomax
        cercle = decal
        cercle = decaly
        cercle = ratio
        cercle = 15

        ' Maps drawing units onto the PictureBox. The x scale is Width / (1.2 × absmax + decaly ×
        ' 15) and the y scale is Height / (1.2 × (ordomax + decal × 15)). With Width 600, absmax
        ' 360 and decaly 5, the x scale is 600 / 507 ≈ 1.18, which leaves room beyond the axis.
        ' Everything drawn afterwards on this Graphics is scaled.
        e.Graphics.ScaleTransform(CSng(desobj.Width / (1.2 * absmax + decaly * pasenti)), CSng(desobj.Height / (1.2 * (ordomax + (decal * pasenti)))))

        'Affiche les 2 lignes entourant la courbe
        coulcb = GetPrivateProfileInt("courbecolor" & inisexe, "colorle", QBColor(GetPrivateProfileInt("courbecolor", "colorle", 15, file_name)), file_name)
#Disable Warning BC42016 ' La conversion de type 'Object' en type 'Integer' peut entraîner une perte de données.
        ' d2.23
        coulcb = GetPrivateProfileInt("courbecolor" & inisexe, "colorce", QBColor(GetPrivateProfileInt("courbecolor", "colorce", 15, file_name)), file_name)
#Disable Warning BC42016 ' La conversion de type 'Object' en type 'Integer' peut entraîner une perte de données.
        ' Reference curves are drawn only for the cb of the loaded section. For each i1 from 0,
        ' the section name is the type prefix, then cb, then Format(i1, "#"), which is empty for
        ' 0. So cb 4 for Poids gives courbep4, courbep41, courbep42 and so on. The first of these
        ' whose xmax is 0 or absent stops the series; INI lookups ignore case, so Xmax also
        ' counts. After each one, the bis section is drawn again in colormin.
        Select Case initypcourbe
            Case "Crane"
                For i2 = 1 To 100
                    If cb = i2 Then
                        ' cb values 6 and 7 draw no reference curves for Crane, Poids and Taille;
                        ' Corpulence has no such exception.
                        If cb <> 7 And cb <> 6 Then '25/08/2015
                            For i1 = 0 To 9
                                If GetPrivateProfileInt("courben" & Trim(Str(i2)) & Support.Format(i1, "#"), "xmax", 0, file_name) = 0 Then
                                    Exit For
                                Else
                                    ' ordomax is passed as hordo, so a curve value equal to Ymax
                                    ' lands at decalehaut, the top grid line.
                                    cbminmax(desobj, "courben" & Trim(Str(i2)) & Support.Format(i1, "#"), file_name, ordomax, 2, inisexe, e, cpwpen)
                                    cbminmax(desobj, "courben" & Trim(Str(i2)) & "bis", file_name, ordomax, 1, inisexe, e, cpwpen)
                                End If
                            Next i1
                        End If
                        Exit For
                    End If
                Next i2

            Case "Poids"
                For i2 = 1 To 100
                    If cb = i2 Then
                        If cb <> 7 And cb <> 6 Then '25/08/2015
                            For i1 = 0 To 9
                                If GetPrivateProfileInt("courbep" & Trim(Str(i2)) & Support.Format(i1, "#"), "xmax", 0, file_name) = 0 Then
                                    Exit For
                                Else
                                    cbminmax(desobj, "courbep" & Trim(Str(i2)) & Support.Format(i1, "#"), file_name, ordomax, 2, inisexe, e, cpwpen)
                                    cbminmax(desobj, "courbep" & Trim(Str(i2)) & "bis", file_name, ordomax, 1, inisexe, e, cpwpen)
                                End If
                            Next i1
                        End If
                    End If
                Next i2

            Case "Corpulence"
                For i2 = 1 To 100
                    If cb = i2 Then
                        For i1 = 0 To 9
                            If GetPrivateProfileInt("courbec" & Trim(Str(i2)) & Support.Format(i1, "#"), "xmax", 0, file_name) = 0 Then
                                Exit For
                            Else
                                cbminmax(desobj, "courbec" & Trim(Str(i2)) & Support.Format(i1, "#"), file_name, ordomax, 2, inisexe, e, cpwpen)
                                cbminmax(desobj, "courbec" & Trim(Str(i2)) & "bis", file_name, ordomax, 1, inisexe, e, cpwpen)
                            End If
                        Next i1
                        Exit For

                    End If
                Next i2

            Case "Taille"
                For i2 = 1 To 100
                    If cb = i2 Then
                        If cb <> 7 And cb <> 6 Then '25/08/2015
                            For i1 = 0 To 9
                                If GetPrivateProfileInt("courbet" & Trim(Str(i2)) & Support.Format(i1, "#"), "xmax", 0, file_name) = 0 Then
                                    Exit For
                                Else
                                    cbminmax(desobj, "courbet" & Trim(Str(i2)) & Support.Format(i1, "#"), file_name, ordomax, 2, inisexe, e, cpwpen)
                                    cbminmax(desobj, "courbet" & Trim(Str(i2)) & "bis", file_name, ordomax, 1, inisexe, e, cpwpen)
                                End If
                            Next i1
                        End If
                    End If
                Next i2

            Case Else
                ' Other types draw their own section once with minla 0, which takes the colorcb
                ' colour.
                cbminmax(desobj, initypcourbe, file_name, ordomax, 0, inisexe, e, cpwpen)
        End Select

        ' Draws vertical grid lines every stepa × 15 units from 0 to absmax. With absmax 360 and
        ' stepa 5 they fall at 0, 75, 150, 225 and 300. Each label is XO plus the position in axis
        ' units, divided by 12 when iniage is 1080 or more.
        For typcourbeused = 0 To absmax Step stepa * pasenti
            cpwpen.Width = 1
            cpwpen.Color = Color.Blue
            e.Graphics.DrawLine(cpwpen, CSng(typcourbeused + decalegauche), CSng(ordomax + decalehaut), CSng(typcourbeused + decalegauche), decalehaut) 'mouvement vertical

            If (desobj.Height <= 3695 Or desobj.Width <= 6575) Then
                inicar(desobj)
            Else

            End If
            If iniage < 1080 Then
                ' The value is first formatted with one decimal. When its last digit is 0, the
                ' whole-number form is drawn instead. Position 75 with XO 0 formats as 5,0 or 5.0
                ' by culture and draws 5; divided by 12 it is 0,4 and keeps its decimal.
                If Right(Support.Format(stepoa + ((typcourbeused) / pasenti), "###0.0"), 1) = "0" Then
                    e.Graphics.DrawString(Support.Format(stepoa + ((typcourbeused) / pasenti), "###0"), grafont, Brushes.Black, typcourbeused + decalegauche - 10, ordomax + decalehaut)
                Else
                    e.Graphics.DrawString(Support.Format(stepoa + ((typcourbeused) / pasenti), "###0.0"), grafont, Brushes.Black, typcourbeused + decalegauche - 5, ordomax + decalehaut)
                End If
            Else
                If Right(Support.Format((stepoa + ((typcourbeused) / pasenti)) / 12, "###0.0"), 1) = "0" Then
                    e.Graphics.DrawString(Support.Format((stepoa + ((typcourbeused) / pasenti)) / 12, "###0"), grafont, Brushes.Black, typcourbeused + decalegauche - 5, ordomax + decalehaut)
                Else
                    e.Graphics.DrawString(Support.Format((stepoa + ((typcourbeused) / pasenti)) / 12, "###0.0"), grafont, Brushes.Black, typcourbeused + decalegauche - 5, ordomax + decalehaut)
                End If
            End If
        Next typcourbeused
        ' d2.23
        For c1 = 0 To ordomax Step stepc * pasenti
            ' Draws horizontal grid lines every stepc × 15 units from the top down, using the
            ' blue, width-1 pen left by the vertical loop. Labels count down from lpas. With Ymax
            ' 100, YO 40 and nbpartio 10, stepc is 6 and ordomax is 900, so c1 = 0, 90, …, 900
            ' shows 100, 94, …, 40.
            e.Graphics.DrawLine(cpwpen, CSng(absmax + decalegauche), CSng(c1 + decalehaut), decalegauche, CSng(c1 + decalehaut)) 'mouvement horizontal
            If Int(c1 / pasenti) + lpas >= 0 And Int(c1 / pasenti) + lpas <= 9 Then
            ElseIf Int(c1 / pasenti) + lpas > 9 And Int(c1 / pasenti) + lpas <= 99 Then
            End If
            If desobj.Width <= 6575 Or desobj.Height <= 3695 Then
                inicar(desobj)
            Else

            End If
            e.Graphics.DrawString(Str(lpas - Int(c1 / pasenti)), grafont, Brushes.Black, 0, c1 + decalehaut - 4)
        Next c1
        cpwpen.Width = 2
        cpwpen.Color = Color.Black

        ' The frame is drawn last, black and 2 wide, over the outer grid lines. It forms the top,
        ' left, bottom and right edges of the rectangle from (decalegauche, decalehaut) to (absmax
        ' + decalegauche, ordomax + decalehaut).
        e.Graphics.DrawLine(cpwpen, decalegauche, decalehaut, CSng(absmax + decalegauche), decalehaut)
        e.Graphics.DrawLine(cpwpen, decalegauche, decalehaut, decalegauche, CSng(ordomax + decalehaut))
        e.Graphics.DrawLine(cpwpen, decalegauche, CSng(ordomax + decalehaut), CSng(absmax + decalegauche), CSng(ordomax + decalehaut))
        e.Graphics.DrawLine(cpwpen, CSng(absmax + decalegauche), decalehaut, CSng(absmax + decalegauche), CSng(ordomax + decalehaut))
        cpwpen.Dispose()
        grafont.Dispose()

    End Function

    ''' <summary>
    ''' Builds the corpulence table from the weight and height tables. For each weight row, it takes
    ''' the height at that row's age (row 3) and stores weight / (height / 100)². Weight 20 with
    ''' height 110 gives 20 / 1.21 ≈ 16.53. Rows fill from finval − 1 upward and a final row holds
    ''' zeros. finval returns that last index, so a caller passing 1 gets back dimtabp. The return
    ''' value is never assigned and stays 0.
    ''' </summary>
    Public Function rmptableaucorpu(ByRef finval As Integer) As Integer

        Dim tailleag As Object
        Dim itailleag, retour, c As Integer
        Dim armoy As Double
        'Create a list of points from the taille table
        Dim tablistTaille As New List(Of PointF)

        ' finval is used as the write index and starts one below the count the caller passes.
        finval = finval - 1

        'Create a array to hold corpulence values
        ReDim tableauladiopcorpu(4, finval)

        ' Height points are (age from row 3, height from row 2) for rows 0 to dimtabt − 1; the
        ' trailing zero row at dimtabt is left out.
        For tailleag = 0 To dimtabt - 1
            tablistTaille.Add(New PointF(tableauladioptaille(3, tailleag), tableauladioptaille(2, tailleag)))
        Next

        For c = 0 To dimtabp - 1

            ' interpolationlineaire receives the height points and the age of weight row c. Its
            ' result is used as the height in the formula below.
            armoy = interpolationlineaire(tablistTaille.ToArray, tableauladioppoids(3, c))

            'Increase the array holding corpulence value by one.
            ReDim Preserve tableauladiopcorpu(4, finval)

            'Store the age value in the array index
            'Interpolated so real age...we need the closest data
            'this is already done (so point match up with the edited points only
            tableauladiopcorpu(3, finval) = tableauladioppoids(3, c)

            'Calculate the corpulence and store it in next array index
            tableauladiopcorpu(1, finval) = (tableauladioppoids(1, c) / ((armoy / 100) * (armoy / 100)))

            'increase final value
            finval = finval + 1
        Next

        'Redim once more and set final elements to zero
        ReDim Preserve tableauladiopcorpu(4, finval)
        ' Trailing zero row, the same layout rmptableaujc leaves at the end of the other tables.
        tableauladiopcorpu(3, finval) = 0
        tableauladiopcorpu(1, finval) = 0

    End Function

    ''' <summary>
    ''' Runs the query chaine and loads one table, chosen by typedecourbe, with at most one row per
    ''' record dated on or after dateob. Row 1 holds the value (row 2 for height), row 3 the age and
    ''' row 4 the flag 1. Returns 3 without touching the tables when the query gives no records,
    ''' otherwise 0. On success it sets the matching dim field to the index of a trailing row whose
    ''' value is 0.
    ''' </summary>
    Public Function rmptableaujc(ByVal chaine As String, ByVal badd As Database, ByVal dateob As Date, ByVal finval As Short, ByVal agedif3 As Object, ByVal typedecourbe As String) As Short
        Dim tailleag As Object
        Dim itailleag, retour As Short
        Dim ndxbd, nbrec, i1 As Short
        Dim vauxage As Date
        Dim image As Object
        Dim nomchamp As String
        Dim agemois As Object
        Dim datemesuree, dtmesure As Boolean
        Dim ii As Short
        Dim ndxpd As Short
        Dim ndxtl As Object, nmsr As Object, pdstr As String
        Dim valeurmesure, valeurpoids, dateensauve, val As Double
        Dim p, tro As Boolean
        Dim nngemesureetpoidsmesure As Boolean
        Dim tabchain() As String
        Dim nbval2, attrib As Integer
        Dim v As Integer
        Dim dat_minim As Double
        Dim age_minim As Long
#Disable Warning BC42016 ' La conversion de type 'Object' en type 'Short' peut entraîner une perte de données.
        Dim nbv As Object
        Dim ag As Double
        Dim chaine_rec As String
        Dim rstbd3 As Recordset

        Dim objectrst As Recordset
        ' The wait cursor is restored on both exits.
        Cursor.Current = Cursors.WaitCursor
        ' execute la requete qui permet de tracer les courbes 19/04/2012
        objectrst = badd.OpenRecordset(chaine)
        ' Resultat de cette requete mis dans un objet rst
        nbrec = objectrst.RecordCount

        If nbrec = 0 Then
            objectrst.Close()
            Cursor.Current = Cursors.Default
            rmptableaujc = 3 ' courbe vide
            Exit Function
        End If


        ' finval is the index of the last row written, and records add rows after it. With the 1
        ' passed by tracecourbe, the first stored record lands at index 1 and index 0 stays empty.
        ' Crane always starts from 0.
        finval = finval - 1 ' dim etait ecrit pour la premiere courbe
        If typedecourbe = "Poids" Then

            ReDim tableauladioppoids(4, finval)

        ElseIf typedecourbe = "Corpulence" Then

            ReDim tableauladiopcorpu(4, finval)

        ElseIf typedecourbe = "Taille" Then
            ReDim tableauladioptaille(4, finval)

        ElseIf typedecourbe = "Crane" Then
            ' choix de la variable pour le tableau par rapport a la table de saisie en fonction de la courbe voulue c'est tres important
            finval = 0
            ReDim tableauladiopcrane(4, finval)

        End If

        objectrst.MoveFirst()

        While Not objectrst.EOF()

            nngemesureetpoidsmesure = False
            vauxage = CDate(objectrst.Fields("datobj").Value)  '14/02/2011


            ' Records dated before dateob are skipped and add no row.
            If DateDiff(DateInterval.Day, dateob, vauxage) < 0 Then
            Else
                ' The age unit follows Label4, which in this file only initaxe makes visible, for
                ' iniage up to 90. Ages are in days when it is visible and in whole months
                ' otherwise.
                If interface_Renamed.Label4.Visible = False Then ' 29-11-2010
                    agemois = DateDiff(DateInterval.Month, dateob, vauxage)
                Else
                    agemois = DateDiff(DateInterval.Day, dateob, vauxage)
                End If ' 18022011 se base sur le type de courbe


                If typedecourbe = "Crane" Then
                    ' The ii loop never indexes by ii: each pass scans ctype1 to ctype30 and their
                    ' texte fields. A record stops contributing once ndxpd reaches 2. It also
                    ' stops when it hits a null or non-numeric value of the wanted type, which
                    ' jumps to enregsuivant.
                    For ii = 0 To objectrst.Fields.Count - 1
                        ' 29 11 2010 avec 30 typescode max
                        nomchamp = "texte"
                        For i1 = 1 To 30 ' d1.9
                            nmsr = "ctype" & Trim(Str(i1))
                            pdstr = nomchamp & Trim(Str(i1))

                            ' ctype 6 marks a crane value. The first accepted value of the record
                            ' adds a row, and later accepted values of the same record overwrite
                            ' that row, so each record gives at most one row.
                            If objectrst.Fields(nmsr).Value = 6 Then

                                If IsDBNull(objectrst.Fields(pdstr).Value) Then
                                    GoTo enregsuivant
                                Else

                                    ' Dots become commas before IsNumeric and CSng, so 42.5 is
                                    ' accepted where the current culture uses a decimal comma.
                                    If IsNumeric(remplacepointparvirg(objectrst.Fields(pdstr))) Then
                                        If Not nngemesureetpoidsmesure Then
                                            finval = finval + 1 ' on augmente dim avec finval dans le cas ou la mesure ne figure pas au resultat de la requete
                                            ' pour charger les donnees dans le tableau
                                            ReDim Preserve tableauladiopcrane(4, finval)
                                            nngemesureetpoidsmesure = True
                                        End If
                                        tableauladiopcrane(3, finval) = agemois  ' age en mois
                                        tableauladiopcrane(4, finval) = 1
                                        tableauladiopcrane(1, finval) = CSng(remplacepointparvirg(objectrst.Fields(pdstr)))
                                        ndxpd = ndxpd + 1
                                    Else
                                        GoTo enregsuivant
                                    End If
                                End If

                            End If

                            If ndxpd >= 2 Then ' Donc 2 points montrent une extremite on quitte
                                Exit For
                            End If

                            If i1 = 30 Then
                                Exit For
                            End If

                        Next i1

                        If ndxpd >= 2 Then ' Donc 2 points montrent une extremite on quitte
                            Exit For
                        End If

                        If ii = objectrst.Fields.Count - 1 Then
                            Exit For
                        End If

                    Next ii '26/10/2011
                Else

                End If

                ' Same scan as for Crane, with ctype 1 marking a weight.
                If typedecourbe = "Poids" Then ' d1.9
                    For ii = 0 To objectrst.Fields.Count - 1

                        ' 29 11 2010 avec 30 typescode max
                        nomchamp = "texte"
                        For i1 = 1 To 30 ' d1.9
                            nmsr = "ctype" & Trim(Str(i1))
                            pdstr = nomchamp & Trim(Str(i1))

                            If objectrst.Fields(nmsr).Value = 1 Then

                                If IsDBNull(objectrst.Fields(pdstr).Value) Then
                                    GoTo enregsuivant
                                Else

                                    If IsNumeric(remplacepointparvirg(objectrst.Fields(pdstr))) Then
                                        If Not nngemesureetpoidsmesure Then
                                            finval = finval + 1 ' on augmente dim avec finval dans le cas ou le poids ne figure pas au resultat de la requete
                                            ' pour charger les donnees dans le tableau
                                            ReDim Preserve tableauladioppoids(4, finval)
                                            nngemesureetpoidsmesure = True
                                        End If
                                        tableauladioppoids(3, finval) = agemois  ' age en mois
                                        tableauladioppoids(4, finval) = 1
                                        tableauladioppoids(1, finval) = CSng(remplacepointparvirg(objectrst.Fields(pdstr)))
                                        ndxpd = ndxpd + 1
                                    Else
                                        GoTo enregsuivant
                                    End If
                                End If

                            End If

                            If ndxpd >= 2 Then ' Donc 2 points montrent une extremite on quitte
                                Exit For
                            End If

                            If i1 = 30 Then
                                Exit For
                            End If

                        Next i1

                        If ndxpd >= 2 Then ' Donc 2 points montrent une extremite on quitte
                            Exit For
                        End If

                        If ii = objectrst.Fields.Count - 1 Then
                            Exit For

                        End If

                    Next ii '26/10/2011
                Else

                End If
                If typedecourbe = "Taille" Then ' d1.9
                    For ii = 0 To objectrst.Fields.Count - 1

                        nomchamp = "texte"
                        For i1 = 1 To 30
                            nmsr = "ctype" & Trim(Str(i1))
                            tailleag = "texte" & Trim(Str(i1))
                            ' ctype 5 marks a height. A null value here is passed over instead of
                            ' ending the record, and the value goes to row 2, not row 1.
                            If objectrst.Fields(nmsr).Value = 5 Then

                                If IsDBNull(objectrst.Fields(tailleag).Value) Then
                                Else

                                    If IsNumeric(remplacepointparvirg(objectrst.Fields(tailleag))) Then

                                        If Not nngemesureetpoidsmesure Then
                                            finval = finval + 1 ' on augmente dim avec finval dans le cas ou la taille ne figure pas au resultat de la requete
                                            ' pour charger les donnees dans le tableau
                                            ReDim Preserve tableauladioptaille(4, finval)

                                            nngemesureetpoidsmesure = True
                                        End If

                                        tableauladioptaille(2, finval) = CSng(remplacepointparvirg(objectrst.Fields(tailleag)))
                                        ' Heights of 3 or less are multiplied by 100, so 1.15 is
                                        ' stored as 115 while 115 stays as is.
                                        If tableauladioptaille(2, finval) > 3 Then
                                        Else
                                            tableauladioptaille(2, finval) = tableauladioptaille(2, finval) * 100
                                        End If

                                        tableauladioptaille(3, finval) = agemois   '25/01/2011
                                        tableauladioptaille(4, finval) = 1
                                        ndxpd = ndxpd + 1
                                    Else
                                        GoTo enregsuivant
                                    End If
                                End If

                            End If

                            If ndxpd >= 2 Then ' Donc 2 points montrent une extremite on quitte
                                Exit For
                            End If

                            If i1 = 30 Then
                                Exit For
                            End If

                        Next i1

                        If ndxpd >= 2 Then ' Donc 2 points montrent une extremite on quitte
                            Exit For
                        End If

                        If ii = objectrst.Fields.Count - 1 Then
                            Exit For
                        End If

                    Next ii '26/10/2011
                Else

                End If

                ' Corpulence needs a weight (ctype 1) and a height (ctype 5) from the same record.
                ' A null, non-numeric or zero value of either type ends the record without a row.
                ' The ii loop stops once both are found.
                If typedecourbe = "Corpulence" Then
                    For ii = 0 To objectrst.Fields.Count - 1

                        nomchamp = "texte"
                        For i1 = 1 To 30

                            nmsr = "ctype" & Trim(Str(i1))
                            pdstr = nomchamp & Trim(Str(i1))
                            If objectrst.Fields(nmsr).Value = 1 Then ' d1.9
                                If IsDBNull(objectrst.Fields(pdstr).Value) Then
                                    GoTo enregsuivant
                                Else

                                    If IsNumeric(remplacepointparvirg(objectrst.Fields(pdstr))) Then
                                        If objectrst.Fields(pdstr).Value = 0 Then
                                            GoTo enregsuivant
                                        Else

                                            valeurpoids = remplacepointparvirg(objectrst.Fields(pdstr))
                                            p = True
                                        End If
                                    Else
                                        GoTo enregsuivant
                                    End If

                                End If

                            End If

                            If objectrst.Fields(nmsr).Value = 5 Then ' d1.9
                                If IsDBNull(objectrst.Fields(pdstr).Value) Then
                                    GoTo enregsuivant
                                Else

                                    If IsNumeric(remplacepointparvirg(objectrst.Fields(pdstr))) Then
                                        If objectrst.Fields(pdstr).Value = 0 Then
                                            GoTo enregsuivant
                                        Else
                                            ' The height is converted from the field value
                                            ' directly, without the dot-to-comma step used for the
                                            ' weight.
                                            valeurmesure = objectrst.Fields(pdstr).Value
                                            tro = True '25/08/2015
                                        End If
                                    Else
                                        GoTo enregsuivant
                                    End If
                                End If

                            End If

                            If i1 = 30 Then
                                Exit For
                            End If

                        Next i1

                        If ii = objectrst.Fields.Count - 1 Then
                            Exit For
                        End If

                        If tro And p Then
                            Exit For
                        End If

                    Next ii '26/10/2011
                Else

                End If
' Every path for a dated record ends here. A corpulence row is added only when both values were
' found: weight 20 and height 110 give 20 / 1.21 ≈ 16.53. The flags and the counter are then reset
' for the next record.
enregsuivant:
                If p And tro Then

                    finval = finval + 1
                    ReDim Preserve tableauladiopcorpu(4, finval)
                    tableauladiopcorpu(3, finval) = agemois
                    tableauladiopcorpu(1, finval) = (valeurpoids / ((valeurmesure / 100) * (valeurmesure / 100)))
                    ndxpd = ndxpd + 1

                End If

                p = False
                tro = False
                ndxpd = 0
            End If
            objectrst.MoveNext()

        End While

        ' One more row is added after the last record. Its value is set to 0 and its index becomes
        ' the table's dim field.
        finval = finval + 1

        If typedecourbe = "Crane" Then
            ReDim Preserve tableauladiopcrane(4, finval)
            tableauladiopcrane(1, finval) = 0
            dimtabn = finval

        ElseIf typedecourbe = "Poids" Then

            ReDim Preserve tableauladioppoids(4, finval)
            tableauladioppoids(1, finval) = 0
            dimtabp = finval

        ElseIf typedecourbe = "Taille" Then

            ReDim Preserve tableauladioptaille(4, finval)
            tableauladioptaille(1, finval) = 0
            dimtabt = finval
        ElseIf typedecourbe = "Corpulence" Then

            ReDim Preserve tableauladiopcorpu(4, finval)
            tableauladiopcorpu(1, finval) = 0
            dimtabc = finval
        End If

        rmptableaujc = 0
        objectrst.Close()
        Cursor.Current = Cursors.Default

    End Function

    ''' <summary>
    ''' Prepares a chart: checks its inputs, loads the tables for the built-in types, and sets the
    ''' form's title and option controls. Return codes: 1 means the database file was not found, 2
    ''' an unset date, 4 a sex other than H or F, 6 the INI file not found, 5 the INI check or curve
    ''' switch not set, and 0 success.
    ''' </summary>
    Public Function tracecourbe(ByVal basesaisie As Database, ByVal numid As Integer, ByVal annaiss As Date, ByVal sexe As String, ByVal nom As String, ByVal prenom As String, ByVal type_de_courbe As String, ByVal ptinicourbe As String) As Short
        Dim chainepoids, chainecorpu, chainetaille, chainecrane As String
        Dim existe As String
        Dim image As Double
        Dim anne, des, nbvrt, ndj As Integer
        Dim an, an2, mois, nbj As Integer
        Dim annee, anneerest As Integer
        Dim nmincourb, ptinicourbe_Renamed As String
        Dim value As New FixedLengthString(100)
        Dim t As Integer
        Dim agetri As Object
        Dim agediff As Integer
        Dim laretourtab As Object
        Dim initypcourbe, addrem, remmois, remjour As String
        Dim value_1 As New FixedLengthString(100)
        Dim d As Integer
        Dim prim As String
        Dim resterestedelage2 As String
        Dim resterestedelage3 As String
        Dim monrestedelage As String
        Dim jours, annees, nb As Integer
        Dim agediff2, nbjou, nbjourm As Integer
        Dim jjj As Integer

        'Verification de la creation des fichiers.
        existe = Dir(basesaisie.Name)
        If existe = "" Then
            tracecourbe = 1
            Exit Function
        End If


        'Verification initialisation de la date de naissance

        If annaiss = "00:00:00" Then
            ' The string converts to the default Date value, so this test catches a date that was
            ' never set.
            tracecourbe = 2 'no date naissance pointe
            Exit Function
        End If

        If sexe <> "H" And sexe <> "F" Then ' sexe non determine
            tracecourbe = 4 'pb de sexe
            Exit Function
        End If

        ptinicourbe_Renamed = ptinicourbe


        ' GetPrivateProfile* functions look up a bare file name in the Windows directory, so the
        ' INI file must be found there, or failing that under homepath\windows.
        existe = Dir(Environ$("windir") + "\" & ptinicourbe_Renamed)

        If existe = "" Then
            existe = Dir(Environ$("homepath") + "\windows\" & ptinicourbe_Renamed)
            If existe = "" Then
                tracecourbe = 6
                Exit Function
            End If
        End If
        ' image starts as the number of days since the date and is split into months and leftover
        ' days. For 400 days, dividing by the constant gives 13.15, so 13 months. The remainder
        ' 4.58 rounds to 5 in ndj, and since 13 ≥ 12 the title reads 1 ans 1 mois. For 100 days
        ' the title reads 3 mois 9 jour; for 20 days it reads 20 jour.
        image = DateDiff(DateInterval.Day, annaiss, Now())

        ndj = image Mod 30.416666666666668
        image = Int(image / 30.416666666666668)


        If image >= 12 Then
            monrestedelage = image Mod 12
            an = Int(image / 12)
            resterestedelage2 = "ans"
            chainefin = "mois"
        End If
        If image < 12 Then
            If ndj = 0 Then
                monrestedelage = ""
                chainefin = ""
            Else
                monrestedelage = ndj
                chainefin = "jour"
            End If
            resterestedelage2 = "mois"
        End If

        If image < 1 Then
            monrestedelage = ""
            resterestedelage2 = "jour"
            chainefin = ""
        End If
        ' From here image holds what the title shows: whole years, months under 12 months,
        ' or days under one month.
        If image >= 12 Then
            image = an
        ElseIf image < 1 Then
            image = ndj
        End If

        annee = DateDiff(DateInterval.Year, annaiss, Now())
        agediff = DateDiff(DateInterval.Day, annaiss, Now())

        initypcourbe = ptinicourbe_Renamed ' d1.9 17/05/2011

        ' For each new chart, all dim fields are reset to 1 and the four tables to bounds (4, 1).
        dimtab = 1
        dimtabp = 1
        dimtabt = 1
        dimtabc = 1
        dimtabn = 1


        ' The chart parameters are stored on the form: the age in days, the type, the sex and the
        ' names.
        interface_Renamed.interage = agediff
        interface_Renamed.intertypcourbe = type_de_courbe
        interface_Renamed.intersexe = sexe
        interface_Renamed.internom = nom
        interface_Renamed.interprenom = prenom

        ReDim tableauladioppoids(4, dimtabp)
        ReDim tableauladioptaille(4, dimtabt)
        ReDim tableauladiopcorpu(4, dimtabc)
        ReDim tableauladiopcrane(4, dimtabn)


        laretour2 = 0

        If type_de_courbe = "Poids" Or type_de_courbe = "Taille" Or type_de_courbe = "Corpulence" Or type_de_courbe = "Crane" Then
            ' Test de controle pour verifier que les fichiers sont en regle
            Dim ctlval As Object
            ' verif defaults to 1, so the INI file must set it explicitly to 0 for a built-in
            ' chart to go ahead.
            ctlval = GetPrivateProfileInt("controle", "verif", 1, ptinicourbe_Renamed)
            If ctlval <> 0 Then
                tracecourbe = 5
                Exit Function
            End If


            interface_Renamed.interfile = ptinicourbe_Renamed
            interface_Renamed.Option4.Visible = False
            interface_Renamed.Option3.Checked = False

            If type_de_courbe = "Poids" Then
                interface_Renamed.Option1.Checked = True
            End If

            If type_de_courbe = "Taille" Then
                interface_Renamed.Option2.Checked = True
            End If

            ' d2.13
            If type_de_courbe = "Corpulence" Then
                interface_Renamed.Option5.Checked = True
            End If

            If type_de_courbe = "Crane" Then
                interface_Renamed.Option6.Checked = True
            End If

            If laretour2 = 3 Then
                tracecourbe = 7 ' courbe vide
                Exit Function
            End If
            ' The sort column comes from [chsaic] buftri and the query from bufsaic. recupevaleur
            ' appends numid, then ORDER BY with that column.
            prim = GetPrivateProfileString("chsaic", "buftri", "", value.Value, 400, ptinicourbe_Renamed)
            chainetaille = Left$(value.Value, prim)
            chainepoids = recupevaleur("chsaic", "bufsaic", ptinicourbe_Renamed, numid, chainetaille)


            ' The same query feeds all three tables, and only the Crane call's return code is kept
            ' in laretourtab. The Crane call passes dimtabt, which rmptableaujc ignores because
            ' Crane starts from 0.
            laretourtab = rmptableaujc(chainepoids, basesaisie, annaiss, dimtabp, annee, "Poids")
            laretourtab = rmptableaujc(chainepoids, basesaisie, annaiss, dimtabt, annee, "Taille")
            laretourtab = rmptableaujc(chainepoids, basesaisie, annaiss, dimtabt, annee, "Crane")

            ' These helpers run between loading and the corpulence build, so rmptableaucorpu works
            ' on the tables as they leave them.
            chargesaisiepc()
            chargesaisiepoids()
            chargesaisietaille()
            chargeencourspc()
            chargeencourspoids()
            chargeencourstaille()
            triertableauPC()
            triertableaupoids()
            triertableautaille()


            ' dimtabc is reset because rmptableaucorpu starts writing one below it and writes the
            ' final index back into it.
            dimtabc = 1

            rmptableaucorpu(dimtabc)

            If laretourtab = 3 Then
            End If


            d = GetPrivateProfileString("Titre", "titre1", "", value_1.Value, 400, ptinicourbe_Renamed)
            resterestedelage3 = Left$(value_1.Value, d)
            ' The title is titre1, then the names, then the age value and units worked out above.
            interface_Renamed.Text = resterestedelage3 & " " & nom & " " & prenom & " " & "âge" & " " & image & " " & resterestedelage2 & " " & monrestedelage & " " & chainefin ' d1.8

        Else
            ' Other types must be switched on by a key named like their section and set to 1, for
            ' example Courbe=1 under [Courbe] for a type Courbe.
            d = GetPrivateProfileInt(type_de_courbe, type_de_courbe, 0, ptinicourbe_Renamed)

            If d <> 1 Then
                tracecourbe = 5 ' pb de courbe non determinee
                Exit Function
            End If
            interface_Renamed.interfile = ptinicourbe_Renamed
            interface_Renamed.Option1.Visible = False
            interface_Renamed.Option2.Visible = False
            ' Option4 takes Option1's place and Option3 sits 100 twips right of Option2, converted
            ' through twips and back to pixels.
            interface_Renamed.Option4.Left = TwipsToPixelsX(PixelsToTwipsX(interface_Renamed.Option1.Left))
            interface_Renamed.Option3.Left = TwipsToPixelsX((PixelsToTwipsX(interface_Renamed.Option2.Left)) + 100)

            d = GetPrivateProfileString("Titre", "titre1", "", value_1.Value, 400, ptinicourbe_Renamed)
            resterestedelage3 = Left$(value_1.Value, d)
            interface_Renamed.Text = resterestedelage3
        End If

        tracecourbe = 0
    End Function

    ''' <summary>
    ''' Draws a vertical line from −maxy to 0 at the given age. The x position is (age − XO) × 15
    ''' when Label4 is visible and (age / 30 − XO) × 15 otherwise, so age 60 with XO 0 gives 30.
    ''' Unlike the other drawing here, no decalegauche or decalehaut margin is added. Always returns
    ''' True.
    ''' </summary>
    Public Function affichetraitmax(ByRef desobj As Object, ByRef age As Object, ByRef maxx As Object, ByRef maxy As Object, ByRef inisexe As Object, ByRef file_name As Object, ByVal e As System.Windows.Forms.PaintEventArgs, ByVal wpen As Pen) As Boolean
        Dim ageidx As Object
        Dim iageidx As Integer
        Dim failitag As Boolean = True

        If interface_Renamed.Label4.Visible = True Then
            iageidx = ((age - stepoa) * pasenti)
        Else
            iageidx = (((age / 30) - stepoa) * pasenti)
        End If

        e.Graphics.DrawLine(wpen, iageidx, (-maxy), iageidx, 0)
        Return failitag
    End Function

    ''' <summary>
    ''' Converts a horizontal drawing position back to an age, the reverse of the x mapping in
    ''' cbminmax. The formula reduces to (xage − 30) / 15 + XO, so 180 with XO 0 gives 10. Returns 0
    ''' while absmax is 0, which avoids dividing by it.
    ''' </summary>
    Public Function determineagejc(ByRef xage As Integer) As Integer
        determineagejc = 0
        If absmax = 0 Then
            Exit Function
        End If

        determineagejc = ((absmax / pasenti * ((xage - decalegauche) / absmax)) + stepoa)

    End Function

    ''' <summary>
    ''' Reduces to (xpc + ordomax) / 15 + YO, so with ordomax 1500 and YO 0, −300 gives 80. Unlike
    ''' determinepoidsjc, it removes no top margin.
    ''' </summary>
    Public Function determinepcjc(ByRef xpc As Integer) As Single
        determinepcjc = ((ordomax / pasenti * ((xpc + ordomax) / ordomax)) + stepoo)
    End Function

    ''' <summary>
    ''' Reverse of the y mapping in cbminmax with hordo equal to ordomax: (ordomax − (xpoids − 40))
    ''' / 15 + YO. So 1240 with ordomax 1500 and YO 0 gives 20.
    ''' </summary>
    Public Function determinepoidsjc(ByRef xpoids As Integer) As Single
        determinepoidsjc = ((ordomax / pasenti * ((ordomax - (xpoids - decalehaut)) / ordomax)) + stepoo)
    End Function

    ''' <summary>
    ''' Same formula as determinepoidsjc, applied to a height.
    ''' </summary>
    Public Function determinetaillejc(ByRef xtaille As Integer) As Single
#Disable Warning BC42016 ' La conversion de type 'Double' en type 'Single' peut entraîner une perte de données.
        determinetaillejc = ((ordomax / pasenti * ((ordomax - (xtaille - decalehaut)) / ordomax)) + stepoo)
    End Function

    ''' <summary>
    ''' Removes the first height row within 5 of wtaille and within 2 of wage whose row 4 flag is
    ''' not 1. Rows loaded by rmptableaujc carry flag 1, so only other rows can be removed. Later
    ''' rows shift down one place, the last row stays where it was, and dimtabt drops by one.
    ''' Differences are stored as Integer and rounded before the tests: 4.4 passes, while 4.6
    ''' becomes 5 and fails.
    ''' </summary>
    Public Sub supprimepointtaillejc(ByRef wage As Integer, ByRef wtaille As Single)
        Dim typ, idx, dif_w_himt As Integer
        ' The loop bound is read once, so lowering dimtabt inside does not shorten this loop; the
        ' Exit For ends it after one removal.
        For idx = 0 To dimtabt
            dif_w_himt = (tableauladioptaille(2, idx) - wtaille)

            If dif_w_himt < 5 And dif_w_himt > (-5) Then
                dif_w_himt = (tableauladioptaille(3, idx) - wage)
                If dif_w_himt < 2 And dif_w_himt > (-2) Then
                    If tableauladioptaille(4, idx) <> 1 Then
                        For typ = idx + 1 To dimtabt
                            tableauladioptaille(2, typ - 1) = tableauladioptaille(2, typ)
                            tableauladioptaille(3, typ - 1) = tableauladioptaille(3, typ)
                            tableauladioptaille(4, typ - 1) = tableauladioptaille(4, typ)
                        Next typ
                        dimtabt = dimtabt - 1
                        Exit For
                    End If
                End If
            End If
        Next idx
    End Sub

    ''' <summary>
    ''' Same search and shift as supprimepointtaillejc, on the weight table, with the value in row 1
    ''' and the size in dimtabp.
    ''' </summary>
    Public Sub supprimepointpoidsjc(ByRef wage As Integer, ByRef wpoids As Single)
        Dim typ, idx, dif_w_himt As Integer
        For idx = 0 To dimtabp

            dif_w_himt = (tableauladioppoids(1, idx) - wpoids)

            If dif_w_himt < 5 And dif_w_himt > (-5) Then
                dif_w_himt = (tableauladioppoids(3, idx) - wage)
                If dif_w_himt < 2 And dif_w_himt > (-2) Then
                    If tableauladioppoids(4, idx) <> 1 Then
                        For typ = idx + 1 To dimtabp
                            tableauladioppoids(1, typ - 1) = tableauladioppoids(1, typ)
                            tableauladioppoids(3, typ - 1) = tableauladioppoids(3, typ)
                            tableauladioppoids(4, typ - 1) = tableauladioppoids(4, typ)
                        Next typ
                        dimtabp = dimtabp - 1
                        Exit For
                    End If
                End If
            End If
        Next idx
    End Sub

    ''' <summary>
    ''' Same search and shift on the crane table, with the value in row 1 and the size in dimtabn.
    ''' </summary>
    Public Sub supprimepointpcjc(ByRef wage As Integer, ByRef wpc As Single)
        Dim typ, idx, dif_w_himt As Integer
        For idx = 0 To dimtabn
            dif_w_himt = (tableauladiopcrane(1, idx) - wpc)

            If dif_w_himt < 5 And dif_w_himt > (-5) Then
                dif_w_himt = (tableauladiopcrane(3, idx) - wage)
                If dif_w_himt < 2 And dif_w_himt > (-2) Then
                    If tableauladiopcrane(4, idx) <> 1 Then
                        For typ = idx + 1 To dimtabn
                            tableauladiopcrane(1, typ - 1) = tableauladiopcrane(1, typ)
                            tableauladiopcrane(3, typ - 1) = tableauladiopcrane(3, typ)
                            tableauladiopcrane(4, typ - 1) = tableauladiopcrane(4, typ)
                        Next typ
                        dimtabn = dimtabn - 1
                        Exit For
                    End If
                End If
            End If
        Next idx
    End Sub

    ' d2.17
    Public Function remplacepointparvirg(ByRef entree As Object) As String ' d1.9
        ' Copies the late-bound value of entree character by character, turning every dot into a
        ' comma, so 12.5 becomes 12,5. Nothing or an empty value gives an empty string.
        Dim c1 As Integer
        Dim saisirobj2 As Object
        Dim nudimress_max As Integer
        Dim ss As String '23/03/2010
        ss = ""

        If Not entree Is Nothing Then
            If Len(entree.value) > 0 Then
                Dim longineigauche As String = "" '22/10/2011

                nudimress_max = Len(entree.value)
                For c1 = 1 To nudimress_max
                    If Mid(entree.value, c1, 1) = "." Then '05/10/2010
                        longineigauche = longineigauche + "," '07/02/2011
                    Else
                        longineigauche = longineigauche + Mid(entree.value, c1, 1)
                    End If
                Next c1
                ss = longineigauche
            Else

            End If

        Else

        End If

        Return ss
    End Function

End Module
