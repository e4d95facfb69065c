' Shared state and helpers for browsing a tree stored in one DAO table, where each row has ident,
' libelle and identpere (the parent's ident, 0 at the top). The module fields are shared with
' frmparam: mydb and ntable must be set before any navigation, niveau tracks the current depth and
' lepere tracks the parent of the rows shown. parniveauinfparam moves down into the children of
' the selected row, and parniveausupparam moves back up one level. Both clear fen.List1 and refill
' it so that each list index maps, through list1ItemData, to the ident of that row. Small helpers
' convert between Boolean, CheckState and 0/1 values.
Option Compare Text
Imports DAO

Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic

Module Module1
    Public nombase As String
    Public formbase As System.Windows.Forms.Form
    Public Const maxniv As Short = 7
    ''' <summary>
    ''' Four parallel arrays, one slot per entry. VBFixedArray does not allocate them inside a
    ''' structure, so Initialize must be called first; ReDim(150) gives 151 slots, indices 0 to 150.
    ''' </summary>
    Public Structure tablis

        <VBFixedArray(150)> Public ident() As Integer
        <VBFixedArray(150)> Public code() As String
        <VBFixedArray(150)> Public libelle() As String
        <VBFixedArray(150)> Public pris() As Boolean
        Public Sub Initialize()
            ReDim ident(150)
            ReDim code(150)
            ReDim libelle(150)
            ReDim pris(150)
        End Sub
    End Structure
    Public mydb As Database
    Public dynapar, snapb, snap1 As Recordset
    Public lnstrres As String
    Public hauteur1liste As Short
    Public nbtab As Short
    Public niveauglobal As Short
    Public ntable As String
    Public llencours As Boolean
    Public usecim As Boolean
    Public selectauto As Boolean
    Public listenivchoix As Boolean
    Public niveau As Integer
    Public lepere As Integer
    Public affichereverse As Boolean
    ''' <summary>
    ''' maxniv sizes these arrays with maxniv+1 elements, indices 0 to 7.
    ''' </summary>
    Public witem(maxniv) As Short
    Public tabliste(maxniv) As tablis
    Public libellecumule As Boolean

    Public Function checkedsitrue(ByVal entree As Boolean) As CheckState
        If entree Then
            checkedsitrue = CheckState.Checked
        Else
            checkedsitrue = CheckState.Unchecked
        End If
    End Function
    Public Function truesichecked(ByVal entree As CheckState) As Boolean
        If entree = CheckState.Checked Then
            truesichecked = True
        Else
            truesichecked = False
        End If
    End Function
    ''' <summary>
    ''' Only exactly 1 gives True; 0, 2 or -1 give False. The argument is ByRef but is only read.
    ''' </summary>
    Public Function truesiun(ByRef entree As Short) As Boolean
        If entree = 1 Then
            truesiun = True
        Else
            truesiun = False
        End If
    End Function
    Public Function unsitrue(ByVal entree As Boolean) As Short
        If entree Then
            unsitrue = 1
        Else
            unsitrue = 0
        End If
    End Function
    Public Sub parniveauinfparam(ByRef fen As frmparam)
        'appeler uniquement si niveauglobal =2
        If fen.List1.SelectedIndex > -1 Then
            ' The selected row's ident becomes the parent of the rows about to be listed.
            lepere = fen.list1ItemData(fen.List1.SelectedIndex)
            ' This local hides the module-level lnstrres, which is left unchanged.
            Dim lnstrres As String
            ' Str puts a leading space before non-negative numbers and Trim removes it: Str(42) is
            ' " 42", which becomes "42". Brackets allow a table name that contains spaces.
            lnstrres = "select * from [" & ntable & "] where identpere=" & VB.Trim(Str(fen.list1ItemData(fen.List1.SelectedIndex)))
            fen.List1.Items.Clear()
            dynapar = mydb.OpenRecordset(lnstrres, RecordsetTypeEnum.dbOpenDynaset)
            ' EOF and BOF both true means no rows. The list then stays empty with no selection.
            If dynapar.EOF And dynapar.BOF Then
                'aucun enregistrement
            Else
                Dim nouatt As Integer
                Do While Not dynapar.EOF
                    ' Items.Add returns the new index, and that index keys list1ItemData so the
                    ' list and the idents stay aligned.
                    nouatt = fen.List1.Items.Add(dynapar.Fields("libelle").Value)
                    fen.list1ItemData(nouatt) = dynapar.Fields("ident").Value
                    dynapar.MoveNext()
                Loop
                ' Selecting the first row leaves a selection for the next navigation call.
                fen.List1.SelectedIndex = 0
            End If
        End If
        ' The depth counter rises on every call, even when nothing was selected or no children
        ' were found.
        niveau = niveau + 1
    End Sub
    Public Sub parniveausupparam(ByRef fen As frmparam)
        Dim requete As String
        'appeler uniquement si niveauglobal =2
        If fen.List1.SelectedIndex > -1 Then
            ' At depth 0 nothing changes.
            If niveau < 1 Then
                'on est au plus bas niveau : root ou 0
            Else
                'cherche qui est identpere
                requete = "select * from [" & ntable & "] where ident=" & VB.Trim(Str(fen.list1ItemData(fen.List1.SelectedIndex)))
                dynapar = mydb.OpenRecordset(requete, RecordsetTypeEnum.dbOpenDynaset)
                If dynapar.EOF And dynapar.BOF Then
                Else
                    fen.List1.Items.Clear()
                    ' Example with rows 1 (parent 0), 5 (parent 1) and 9 (parent 5), and 9
                    ' selected: the parent 5 is read, lepere becomes 1, and rows whose parent is 1
                    ' are listed, which is row 5 and its siblings. niveau is not lowered on this
                    ' path.
                    If dynapar.Fields("identpere").Value <> 0 Then
                        requete = "select * from [" & ntable & "] where ident=" & VB.Trim(Str(dynapar.Fields("identpere").Value))
                        dynapar = mydb.OpenRecordset(requete, RecordsetTypeEnum.dbOpenDynaset)
                        If dynapar.EOF And dynapar.BOF Then
                        Else
                            Dim nouatt As Integer
                            lepere = dynapar.Fields("identpere").Value
                            requete = "select * from [" & ntable & "] where identpere=" & VB.Trim(Str(dynapar.Fields("identpere").Value))
                            dynapar = mydb.OpenRecordset(requete, RecordsetTypeEnum.dbOpenDynaset)
                            If dynapar.EOF And dynapar.BOF Then
                            Else
                                Do While Not dynapar.EOF
                                    nouatt = fen.List1.Items.Add(dynapar.Fields("libelle").Value)
                                    fen.list1ItemData(nouatt) = dynapar.Fields("ident").Value
                                    dynapar.MoveNext()
                                Loop
                                fen.List1.SelectedIndex = 0
                            End If
                        End If
                    Else
                        'est en 0
                        niveau = 1
                        ' The selected row is already at the top, so the top-level rows are listed
                        ' again and the state resets to depth 1 with parent 0.
                        lepere = 0
                        requete = "select * from " & ntable & _
                        " where identpere=0"
                        snapb = mydb.OpenRecordset(requete, RecordsetTypeEnum.dbOpenSnapshot)
                        If snapb.EOF And snapb.BOF Then
                            ' Shown when the table has no top-level row.
                            MsgBox("Pas de table")
                        Else
                            Dim nouatt As Integer
                            Do While Not snapb.EOF
                                nouatt = fen.List1.Items.Add(snapb.Fields("libelle").Value)
                                fen.list1ItemData(nouatt) = snapb.Fields("ident").Value
                                snapb.MoveNext()
                            Loop
                        End If
                    End If
                End If
            End If
        Else
            ' With no selection, lepere is the starting point: its row is read and that row's
            ' siblings are listed, so the view climbs one level and niveau drops by one.
            If lepere <> 0 And niveau >= 1 Then
                'retour => cherche qui est identpere
                fen.List1.Items.Clear()
                Dim lnstrres As String
                lnstrres = "select * from [" & ntable & "] where ident=" & VB.Trim(Str(lepere))
                dynapar = mydb.OpenRecordset(lnstrres, RecordsetTypeEnum.dbOpenDynaset)
                If dynapar.EOF And dynapar.BOF Then
                Else
                    Dim nouatt As Integer
                    lepere = dynapar.Fields("identpere").Value
                    lnstrres = "select * from [" & ntable & "] where identpere=" & VB.Trim(Str(dynapar.Fields("identpere").Value))
                    dynapar = mydb.OpenRecordset(lnstrres, RecordsetTypeEnum.dbOpenDynaset)
                    If dynapar.EOF And dynapar.BOF Then
                    Else
                        Do While Not dynapar.EOF
                            nouatt = fen.List1.Items.Add(dynapar.Fields("libelle").Value)
                            fen.list1ItemData(nouatt) = dynapar.Fields("ident").Value
                            dynapar.MoveNext()
                        Loop
                        fen.List1.SelectedIndex = 0
                    End If
                End If
                niveau = niveau - 1
            End If
        End If
    End Sub

End Module
