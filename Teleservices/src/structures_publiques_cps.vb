''' <summary>
''' State of the health professional card (CPS) in use: its blocks as the reader returned them,
''' the situations (practices) it holds and the one chosen.
''' </summary>
Public Module structures_publiques_cps
    ''' <summary>True when the card is a test card (the services' test platforms are used).</summary>
    Public carte_de_test As Boolean = False
    ''' <summary>1 when the card holder replaces another doctor.</summary>
    Public moderemplacement As Integer = 0
    Public identremplace As String = ""
    Public cleidentremplace As String = ""

    ''' <summary>Card holder block (fields: type, national id..., 5 name, 6 first name).</summary>
    Public bloc1cps As SSVBloc
    ''' <summary>Situations of the card, from index 1 to nbSituations.</summary>
    Public situcps() As SSVBloc
    Public nbSituations As Integer = 0
    ''' <summary>Index in situcps of the situation in use.</summary>
    Public situec As Integer = 1
    ''' <summary>Situation chosen in choixsitucps2 (1-based), before it is taken.</summary>
    Public situec2 As Integer = 0
    ''' <summary>The replaced doctor's card read with the holder's (same layout as bloc1cps/situcps).</summary>
    Public bloc1cps2 As SSVBloc
    Public situcps2() As SSVBloc
    Public ecccps As Short = 0
    ''' <summary>True when the card reading was cancelled by the user.</summary>
    Public annuleCPS As Boolean = False
    ''' <summary>AMO speciality code of the situation in use, as sent to the services.</summary>
    Public vrai_code_specialite As String = ""
    ''' <summary>Kind of post for the mail settings: 1 rss.ini, 2 fisisv32.ini, 3 fisisv32.ini with the WS_ prefix.</summary>
    Public iprotocole As Integer = 2

    ''' <summary>
    ''' Reads the CPS card with the code the user typed, through the program's patient record.
    ''' </summary>
    Public Function lireCartePS_CodePin(ByVal codepin As String) As Boolean
        If structures_publiques_generalesVB.teleservices_dossier_patient Is Nothing Then Return False
        Return structures_publiques_generalesVB.teleservices_dossier_patient.LireCPS_DossierPatient(codepin)
    End Function

    ''' <summary>
    ''' True when a situation with this AMO speciality may be used: any speciality but 0 for the
    ''' holder; for a replacing doctor, not a speciality that does not bill (0, 99).
    ''' </summary>
    Public Function estSpecialiteValide(ByVal specialite As Integer, ByVal pourRemplacant As Boolean) As Boolean
        If specialite = 0 Then
            MsgBox("Cette situation n'a pas de spécialité de facturation.", MsgBoxStyle.Exclamation)
            Return False
        End If
        If pourRemplacant AndAlso specialite = 99 Then
            MsgBox("Cette situation ne peut pas être utilisée pour un remplacement.", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function
End Module
