Option Compare Text

Imports System.Data.OleDb

Public Module Mobjet
    Public Const WM_COPY As Integer = &H301

    Public Const WM_COMMAND As Integer = &H111

    'constante(maxobj) : nombre maxi d'objet dans un formulaire
    Public Const longeur As Short = 255
    Public Const maxobj As Short = 10
    'variables globales: compteurs généraux
    Public i As Integer
    Public il As Integer
    Public premfois As Boolean
    Public mydb1 As DAO.Database
    Public mydef As DAO.QueryDef
    Public mydyna1 As DAO.Recordset
    Public mydyna2 As DAO.Recordset
    Public mysnap As DAO.Recordset
    Public param As String

    Public ins_individu_courant As Structures_publiques_services.INDIVIDU_INS = Nothing
    <VBFixedString(255)> Public varwind As String
    Public ffichier(0 To maxobj) As String
    Public fdates(0 To maxobj) As String
    Public repert(0 To maxobj) As String
    Public fpres(0 To maxobj) As Integer
    Public params(0 To maxobj) As String
    Public patient As Integer
    Public noobjet As Integer
    Public fichierc As String
    Public ordrec As String
    Public x As Integer
    Public vartemp As String
    Public nouveau As Integer
    Public dbase As String
    Public repertoire As String
    Public repertoirec As String
    Public rsql As String
    Public modecopie As Boolean
    Public g_SQL_path As String = ""
    Public Sub centerform(ByRef x As System.Windows.Forms.Form)
        'This Sub center a form on the screen

        Cursor.Current = Cursors.WaitCursor
        ' Centres vertically on 85% of the screen height, so the form sits slightly high. On a
        ' 1080-pixel screen a 400-pixel form gets Top 259.
        x.Top = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height * 0.85 / 2) - (x.Height / 2)
        x.Left = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width / 2) - (x.Width / 2)
        Cursor.Current = Cursors.Default
        ' A form taller or wider than the screen would get a negative position; Top is then set to
        ' 2 and Left to 0.
        If x.Top < 0 Then x.Top = 2
        If x.Left < 0 Then x.Left = 0

    End Sub
    '********************************************************************************
    'procedure    : chercher_nom_patient
    'objet        : lire les données du patient (nom, nom de naissance, date de naissance, 
    '               age, sexe, profession, adresse...) à partir de l'identifiant du patient
    'date         : Juillet 2000
    'paramètres   :
    '               - identPatient : identifiant patient
    'retour       : True : OK
    '               False : KO
    'variables    : mysnap : recordset DAO
    '********************************************************************************
    Public Function chercher_nom_patient(ByVal identPatient As Integer) As Boolean
        If mydb1 Is Nothing Then
            Return False
        End If

        Try
            rsql = "select * " & _
            "from patient " & _
            "where identifiant=" & Str(identPatient)

            mysnap = mydb1.OpenRecordset(rsql, DAO.RecordsetTypeEnum.dbOpenSnapshot)

            ' On an empty result MoveFirst throws and the function returns False. On success the
            ' row stays in mysnap for the caller.
            mysnap.MoveFirst()

            Return True

        Catch e As System.Exception

        End Try

        Return False
    End Function
    'procedure    : rechparam
    'objet        : tronque une chaine en plusieurs sous-chaines delimitees par les espaces
    '               le premier champ seulement est recupere , les autres sont places dans un buffer
    'date de creation: juin 1988
    'param entree :  entree chaine initiale
    'param retour :  1er mot de la chaine tronquee
    'variables    :  i pointeur sur le caractere
    '                j pointeur sur le caractere precedent appartenant a la sous chaine
    '                k compteur de sous chaine (separes par des espaces
    Public Function rechparam(ByRef entree As String) As String
        Dim i As Integer
        Dim j As Short
        Dim k As Short
        ' This local param shadows the module's param string and counts the pieces stored in
        ' params from index 1.
        Dim param As Short
        ' An empty input returns "", and input with no space is returned whole. For "prog /C" the
        ' result is "prog", params(1) is "/C" and modecopie becomes True.
        rechparam = ""
        If entree = "" Then Exit Function
        j = 1
        k = 1
        param = 0
        While j <= Len(entree)
            i = InStr(k + 1, entree, " ", 1)
            If i <> 0 Then
                If k = 1 Then
                    rechparam = Left(entree, i - 1)
                    k = i
                Else
                    param = param + 1
                    params(param) = Mid(entree, k + 1, i - k - 1)
                    trtparam(params(param))
                    k = i
                End If
            Else
                If k = 1 Then
                    rechparam = entree
                Else
                    param = param + 1
                    params(param) = Right(entree, Len(entree) - k)
                    trtparam(params(param))
                End If
                Exit Function
            End If
            j = j + 1
        End While
    End Function
    'procedure    : trtparam
    'date de creation: juin 1988
    'objet        : selection des paramètres /NN et numero
    'param entree :  entree chaine initiale
    Public Sub trtparam(ByRef entree As Object)

        ' The test ignores case; "/Iconfig.ini" sets Filenameini to "config.ini".
        If UCase(Left(entree, 2)) = "/I" Then
            Filenameini = Right(entree, Len(entree) - 2)
        End If
        ' modecopie is only ever set to True here, never reset.
        If UCase(Left(entree, 2)) = "/C" Then
            modecopie = True
        End If


    End Sub
End Module
