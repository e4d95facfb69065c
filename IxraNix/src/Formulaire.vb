' Loads and saves a form's field definitions in an INI-style profile file through the Windows
' profile-string API, keeping them in the module-level Champ array. ChargerFormulaire reads the
' delimiter, then each "champN" entry of section "formulaire", split into label, value,
' char-by-char flag and length. Loading stops at an END label. EnregistrerFormulaire writes the
' array back with the same delimiter and ends with an END entry, so files it writes load back the
' same way.
Option Strict Off
Option Explicit On
Module Formulaire
Public NombreChamps As Integer
Structure tChamp
    Dim Libelle As String
    Dim valeur As String
    Dim carparcar As Boolean
    Dim longueurchamp As Short
End Structure
Public Champ() As tChamp
Public correspChamp As Dictionary(Of String, tChamp)
Public Sub ChargerFormulaire(ByRef fcefile As String)
    Dim i As Integer
    Dim nbChamps As Integer
    Dim resultat As Integer
    Dim tampon As Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString
    Dim length As Integer
    Dim separateur As String
    Dim chaine() As String

    length = 1000
    tampon = New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString((1000))
    i = GetPrivateProfileString("formulaire", "delimiteur", "//", tampon.Value, 1000, fcefile)
    ' The API returns the number of characters copied, so Left drops the padding of the
    ' fixed-length buffer.
    separateur = Microsoft.VisualBasic.Left(tampon.Value, i)
    ' If the key is absent, up to 200 entries are tried.
    nbChamps = GetPrivateProfileInt("principal", "nombresdechamp", 200, fcefile)
    NombreChamps = 0
    ' Slot 0 stays empty and fields start at index 1, so UBound(Champ) equals the number of fields
    ' loaded.
    ReDim Champ(0)
    For i = 1 To nbChamps
        resultat = GetPrivateProfileString("formulaire", "champ" & i, "//", tampon.Value, length, fcefile)
        chaine = Split(Microsoft.VisualBasic.Left(tampon.Value, resultat), separateur)
        ' Sizes the parts to six so chaine(1) to chaine(3) exist even when an entry has fewer
        ' parts; for example, "Nom" alone gives an empty value and length 0.
        ReDim Preserve chaine(5)
        ' Any entries after the END entry are ignored.
        If UCase(chaine(0)) = "END" Then
            Exit Sub
        End If
        ReDim Preserve Champ(UBound(Champ) + 1)
        With Champ(UBound(Champ))
            .Libelle = chaine(0)
            .valeur = chaine(1)
            ' Only values shaped like "12/05/..." that parse as dates are reformatted to a
            ' two-digit year.
            If Mid(.valeur, 3, 1) = "/" And Mid(.valeur, 6, 1) = "/" Then
                If IsDate(.valeur) Then
                    .valeur = Microsoft.VisualBasic.Compatibility.VB6.Support.Format(.valeur, "dd/mm/yy")
                End If
            End If
            ' A non-numeric or empty flag makes Val return 0, which means False.
            .carparcar = IIf(Val(chaine(2)) > 0, True, False)
            .longueurchamp = Val(chaine(3))
        End With
    Next
End Sub

Public Sub EnregistrerFormulaire(ByRef fcefile As String)
    Dim i, j As Integer
    Dim resultat As String
    Dim tampon As Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString
    Dim separateur As String

    tampon = New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(255)
    i = GetPrivateProfileString("formulaire", "delimiteur", "//", tampon.Value, 255, fcefile)
    separateur = Microsoft.VisualBasic.Left(tampon.Value, i)
    For i = 1 To UBound(Champ)
        resultat = Trim(Champ(i).Libelle) & separateur & Trim(Champ(i).valeur) & separateur & IIf(Champ(i).carparcar, "1", "0") & separateur & Val(Champ(i).longueurchamp)
        j = WritePrivateProfileString("formulaire", "champ" & i, resultat, fcefile)
    Next
    ' After the loop, i is UBound(Champ)+1, so the END entry goes into the key just after the last
    ' field.
    resultat = "END" & separateur & "Le libellé du dernier champ doit être END"
    j = WritePrivateProfileString("formulaire", "champ" & i, resultat, fcefile)
End Sub
End Module
