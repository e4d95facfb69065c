Imports IxraNix.Declaration

Module modposo

    ''' <summary>
    ''' Module-level fields are public so that values set before a modal ShowDialog call remain
    ''' readable, and can be changed, while the dialog is open.
    ''' </summary>
    Public posoFileName As String
    Public posodb As DAO.Database
    Public posoid As Integer
    Public posocip As String
    Public posoquantité As Single
    Public posounit As String
    Public posotable As String
    Public posoecran As String
    Public posoindex As Short
    Public posonewbouton As Boolean
    Public resultat As String

    ''' <summary>
    ''' VB gives a declared upper bound of 3 four elements, indices 0 through 3.
    ''' </summary>
    Public tabnewposo(3) As Eltposo
    Public tabnewposotmp(3) As Eltposo
    Structure Eltposo
        Dim Texte As String
        Dim Valeur As Single
    End Structure

    ''' <summary>
    ''' Copies its arguments into the module fields, shows poso modally, and returns whatever
    ''' resultat holds once the dialog closes.
    ''' </summary>
    Public Function ChoisirPosologie(ByRef dbmedoc As DAO.Database, ByVal idmedoc As Integer, ByVal cipmedoc As String, ByVal FileNameini As String, ByVal Table As String) As String
        posodb = dbmedoc
        posoid = idmedoc
        posocip = cipmedoc
        posoFileName = FileNameini
        posotable = Table
        poso.ShowDialog()
        ChoisirPosologie = resultat
        Exit Function
erreur:
        If (Err.Number <> 400) Then
            MsgBox("Erreur : " & Str(Err.Number) & " Contacter voter revendeur.")
            Resume
        End If
        ChoisirPosologie = resultat
    End Function

    ''' <summary>
    ''' Both parameters are ByRef so the caller's variables receive posoquantité and posounit as
    ''' they stand after posovaleur closes.
    ''' </summary>
    Public Sub nouvellequantité(ByRef valeurposo As Single, ByRef unité As String)
        posoquantité = valeurposo
        posounit = unité
        posovaleur.ShowDialog()
        valeurposo = posoquantité
        unité = posounit
    End Sub

End Module
