' Holds the shared in-memory state for prescriptions and the helpers that work on it: a current
' prescription with its lines, the coded data attached to both, and the list of line ids already
' renewed. The array helpers treat prescription-line arrays as starting at index 1, with slot 0
' left unused. The null helpers map database nulls to "" or to the 30/12/1899 date, and the
' display and status routines read that date as "no date". Deletion goes through either a physical
' or a logical path, and a refresh routine pulls professional details from the ePrescription
' lookup into the database and INI files.
Option Explicit On

Imports System.Runtime.InteropServices
Imports Teleservices.fonctionsCommunes
Imports System.Web
Imports Teleservices
Imports Teleservices.ePrescription
Imports DMPLibrary.Tools

Public Module S_General

    ''' <summary>
    ''' Windows edit-control message that asks for the control's line count; it is meant to be sent
    ''' through the SendMessage declaration below.
    ''' </summary>
    Public Const EM_GETLINECOUNT As Int32 = &HBA
    ''' <summary>
    ''' Milliseconds since Windows started, as a signed 32-bit value that wraps around; WaitEnMsec
    ''' measures its delay against it.
    ''' </summary>
    Private Declare Function GetTickCount Lib "kernel32" Alias "GetTickCount" () As Int32
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam() As Integer) As Integer

    Public Const S_INDIC_INVISIBLE As String = "[HIDDEN]"
    Public Const S_INDIC_A_RENOUVELLER As String = "[A_RENOUVELLER]"


    Public g_inter_replace As Boolean
    Public G_dateVidalVAL As String
    Public G_versionVidal As String
    Public g_vidal As Boolean
    Public g_car_vidal As Short

    Public g_oldDLL As Boolean
    '*************************
    'Variables Globales
    Public g_id_array_codes As Integer
    Public g_cindic As String


    ''' <summary>
    ''' Prescription currently loaded in memory; S_AfficherInformationsOrdo_EnMemoire reads its
    ''' header fields and its Lignes array from here.
    ''' </summary>
    Public OrdoStruct_Renamed As T_OrdoStruct
    Public OrdoStruct_NewLine As T_LigneOrdoStruct
    ''' <summary>
    ''' One coded item attached either to a whole prescription or to one of its lines, carrying its
    ''' dictionary id, code, label and per-item added/deleted flags.
    ''' </summary>
    Public Structure T_DonneeStruct
        Dim IdDonnee As Integer
        Dim IdDico As Integer
        Dim Type As String
        Dim Numero As Short
        Dim BDM As String
        Dim Classification As String
        Dim Code As String
        Dim Libelle As String
        Dim Ajoute As Boolean
        Dim Supprime As Boolean
    End Structure

    Public DonneesOrdo() As T_DonneeStruct '"Pathologies" on ne trouve pas de donnée plus large = L'ordo (puisque le sexe, allaitement,.. notamment)
    Public DonneesLigneOrdo() As T_DonneeStruct '"Pathologies" d'un traitement

    ''' <summary>
    ''' One prescription line. Its dates use 30/12/1899 (OLE date 0) to mean "not set", and duree is
    ''' read together with the unit letter in Duree_En (N, H, J, S, M or A).
    ''' </summary>
    Public Structure T_LigneOrdoStruct '3/03/2006
        Dim idLigneOrdo As Integer
        Dim IdPatient As Integer
        Dim IdOrdo As Integer
        Dim Numero As Short

        Dim BDM As String
        Dim ald As Boolean
        Dim TLC As Boolean

        Dim TypeCode As String
        Dim Code As String
        Dim Libelle As String
        Dim Posologie As String
        Dim Commentaire As String
        Dim Information_Renamed As String
        Dim Presentation As String
        Dim NombreUP As String
        Dim NbRenouv As String

        Dim prix As Single
        Dim DateDebut As Date
        Dim duree As Short
        Dim Duree_En As String
        Dim DateFin As Date

        Dim Renouvelle As Boolean
        Dim RenouvellePar As String
        Dim DateRenouvellement As Date

        Dim Supprime As Boolean
        Dim SupprimePar As String
        Dim DateSuppression As Date

        '-- seules variables globales pour le chargement et le controle
        Dim RTForigine As String
        Dim LigneDebut As Integer
        Dim LigneFin As Integer
        Dim LigneALD As Integer
        Dim LigneTLC As Integer
        Dim LigneDuree As Integer

        Dim Pathologies() As T_DonneeStruct '"Pathologies" d'un traitement (=ligne ordo)

        Dim MotifNonSubstitution As String

        Dim PosoManu As Boolean
        Dim RTU As Boolean
        Dim TrtAntiBio As Boolean
        Dim HAMM As Boolean
        Dim MEX As Boolean
        Dim Location As Boolean
        Dim NonRemb As Boolean
        Dim HN As Boolean
        Dim codeLPP As String
        Dim AAC As Boolean
        Dim BIO As Boolean
        Dim PRO As Boolean
        Dim AAP As Boolean
        Dim ABS As Boolean
        Dim PR As Boolean
        Dim libelleLPP As String

    End Structure
    ''' <summary>
    ''' Ids of prescription lines that have already been renewed; S_LigneDejaRenouvellee searches it
    ''' starting at index 1, so slot 0 is never matched.
    ''' </summary>
    Public LignesOrdoRenouv() As Integer

    ''' <summary>
    ''' Prescription header plus the patient data used for checking. Sexe "H" is read as male, and
    ''' the display routines ask about breastfeeding and amenorrhoea only when it is anything else.
    ''' </summary>
    Public Structure T_OrdoStruct
        Dim id As Integer
        Dim IdPatient As Integer
        Dim IdOrdoSimple As Integer
        Dim DateOrdo As Date
        Dim consultant As String
        Dim Prescripteur As String '24/04/09
        Dim TypeOrdo As String
        Dim Libelle As String

        'Donnees patient
        Dim dnaiss As Date
        Dim taille As String
        Dim poids As String
        Dim Sexe As String
        Dim Allaitement As String
        Dim DateAmeno As Date
        Dim InsuffisanceHepatique As String
        Dim Creatinine As String

        Dim ControleBDM As String
        Dim ControleOK As String
        Dim DateControle As Date

        Dim Supprime As Boolean
        Dim SupprimePar As String
        Dim DateSuppression As Date

        '22/09/09
        Dim Lignes() As T_LigneOrdoStruct
        Dim Pathologies() As T_DonneeStruct

        '13/3/2015
        Dim Urgence As Boolean
        Dim EstEnRapportAccident As Boolean
        Dim EstEnRapportPrev As Boolean
        Dim ADomicile As Boolean
        Dim pharmacie As String

    End Structure

    ''' <summary>
    ''' Waits the given number of milliseconds by polling GetTickCount and calling DoEvents, so the
    ''' message queue keeps running during the wait. Any runtime error jumps to GestionErr and ends
    ''' the wait at once.
    ''' </summary>
    Public Sub WaitEnMsec(ByVal attente_ms As Integer)
        ' pour faire attendre une action sans bloquer la pile des messages sous W95.....
        Dim debutTickCount As Int32
        Dim tickcount As Int32
        Dim FinTickCount As Int32

        On Error GoTo GestionErr

        ' Deadline tick. For example, a 500 ms wait started at tick 1000 sets the deadline to
        ' 1500, and the loop runs until the remaining time (deadline minus current tick) is 0 or
        ' less.
        debutTickCount = GetTickCount + attente_ms
        Do
            ' le compteur repart à zéro toutes les 24 h 50 mn 947 secondes sous W95/98.....
            tickcount = debutTickCount - GetTickCount
            ' The remaining time can only exceed the full wait if the tick counter went backwards,
            ' as when it restarts. In that case the deadline is reset from the new counter value,
            ' so the wait is restarted instead of lasting far too long.
            If tickcount > attente_ms Then
                debutTickCount = GetTickCount + attente_ms
            End If
            ' Lets pending window messages be processed on each iteration, so the UI stays
            ' responsive during the wait.
            System.Windows.Forms.Application.DoEvents()
        Loop While tickcount > 0

GestionErr:    'Gestion des erreurs
        Exit Sub

    End Sub


    ''' <summary>
    ''' Returns -1 (True as a VB integer) when the field is DBNull or cannot be read, and 0
    ''' otherwise. Only DBNull counts, so a field holding an empty string returns 0.
    ''' </summary>
    Public Function S_Date_isNullorIsEmpty(ByRef p As DAO.Field) As Integer
        Try
            If IsDBNull(p.Value) Then
                S_Date_isNullorIsEmpty = -1
            Else
                S_Date_isNullorIsEmpty = 0
            End If
        Catch ex As Exception
            S_Date_isNullorIsEmpty = -1
        End Try


    End Function

    ''' <summary>
    ''' Turns a DAO field into a date, using 30/12/1899 as the "no date" value both for DBNull and
    ''' for any value CDate cannot convert.
    ''' </summary>
    Public Function S_DateZeroSiNulle(ByRef p As DAO.Field) As Date
        Try
            If IsDBNull(p.Value) Then
                S_DateZeroSiNulle = CDate("30/12/1899")
            Else
                S_DateZeroSiNulle = CDate(p.Value)
            End If
        Catch ex As Exception
            S_DateZeroSiNulle = CDate("30/12/1899")
        End Try


    End Function

    ''' <summary>
    ''' An empty string gives 0. Any other text goes through CType to Single, which follows the
    ''' current culture's decimal separator and throws on non-numeric text.
    ''' </summary>
    Public Function S_ZeroSingleSiVide(ByRef p As String) As Single
        If p = "" Then
            S_ZeroSingleSiVide = 0
        Else
            S_ZeroSingleSiVide = CType(p, Single)
        End If
    End Function

    ''' <summary>
    ''' Nothing, a zero Single or Integer, and the string "0" all give "". Any other type, such as
    ''' Double, Short or Date, also gives "" whatever its value; only non-zero Single or Integer
    ''' values and strings other than "0" come back as text.
    ''' </summary>
    Public Function S_VideSiZero(ByRef p As Object) As String
        If IsNothing(p) Then
            S_VideSiZero = ""
        Else
            ' tester 0 sur les types courants
            If TypeOf p Is Single Or TypeOf p Is Integer Then
                If p = 0 Then
                    S_VideSiZero = ""
                Else
                    S_VideSiZero = CStr(p)
                End If
            ElseIf TypeOf p Is String Then
                If p = "0" Then
                    S_VideSiZero = ""
                Else
                    S_VideSiZero = CStr(p)
                End If
            Else
                S_VideSiZero = ""
            End If
        End If
    End Function

    ''' <summary>
    ''' Unlike S_VideSiZero, this covers Double and Short too. Non-numeric values are treated as
    ''' text: an empty string or any text that CDbl reads as zero (for example "0,0" under a
    ''' comma-decimal culture) gives "".
    ''' </summary>
    Public Function S_VideSiZerovaleur(ByRef p As Object) As String
        If TypeOf p Is Integer Or TypeOf p Is Single Or TypeOf p Is Double Or TypeOf p Is Short Then
            If p = 0 Then
                S_VideSiZerovaleur = ""
            Else
                S_VideSiZerovaleur = CStr(p)
            End If
        Else
            If p = "" Then
                S_VideSiZerovaleur = ""
            ElseIf CDbl(p) = 0 Then
                ' CDbl throws on text that is not a number, so a non-empty, non-numeric string
                ' does not reach the final CStr branch.
                S_VideSiZerovaleur = ""
            Else
                S_VideSiZerovaleur = CStr(p)
            End If
        End If
    End Function

    ''' <summary>
    ''' Removes element ligne from a 1-based line array by shifting the later elements down one slot
    ''' and shrinking the array. Positions outside 1..UBound are ignored. Example: with UBound 3,
    ''' removing 2 copies element 3 into 2 and redimensions to 0..2.
    ''' </summary>
    Public Sub S_SupprimerLigneTableau(ByRef Tableau() As T_LigneOrdoStruct, ByVal ligne As Integer)
        Dim i As Integer

        If ligne > 0 And ligne <= UBound(Tableau) Then
            For i = ligne To UBound(Tableau) - 1
                Tableau(i) = Tableau(i + 1)
            Next i
            ReDim Preserve Tableau(0 To UBound(Tableau) - 1)
        End If
        ' UBound 0 means only the unused slot 0 remains, so no lines are left, and the global
        ' prescription-type marker is cleared. This check runs even when the requested position
        ' was out of range.
        If UBound(Tableau) = 0 Then g_OrdoTypeEncours = "" 'MODPXRENOUVORDO
    End Sub

    ''' <summary>
    ''' Appends at UBound+1. The array must already be dimensioned, at least as (0 To 0), because
    ''' UBound fails on an array that was never allocated.
    ''' </summary>
    Public Sub S_AjouterLigneTableau(ByRef Tableau() As T_LigneOrdoStruct, ByVal ligne As T_LigneOrdoStruct)
        ReDim Preserve Tableau(0 To UBound(Tableau) + 1)
        Tableau(UBound(Tableau)) = ligne
    End Sub

    ''' <summary>
    ''' Inserts ligne just after position apresligne. A position below 0 or past UBound becomes 0,
    ''' which inserts at index 1, the first real line.
    ''' </summary>
    Public Sub S_InsererLigneTableau(ByRef Tableau() As T_LigneOrdoStruct, ByRef ligne As T_LigneOrdoStruct, ByVal apresligne As Integer)
        Dim i As Integer
        If apresligne < 0 Or apresligne > UBound(Tableau) Then apresligne = 0
        ReDim Preserve Tableau(0 To UBound(Tableau) + 1)
        ' Shifts elements upward from the old last element down to apresligne+1 to open a gap.
        ' Example: with UBound 3 and apresligne 1, the array grows to 4, element 3 moves to 4 and
        ' element 2 moves to 3, then the new line is stored at index 2.
        For i = UBound(Tableau) - 1 To apresligne + 1 Step -1
            Tableau(i + 1) = Tableau(i)
        Next i
        Tableau(apresligne + 1) = ligne
    End Sub

    ''' <summary>
    ''' Linear search of LignesOrdoRenouv for the id, skipping slot 0; it stops at the first match.
    ''' </summary>
    Public Function S_LigneDejaRenouvellee(ByVal id As Integer) As Boolean
        Dim boolres As Boolean
        Dim i As Integer

        boolres = False
        For i = 1 To UBound(LignesOrdoRenouv)
            If LignesOrdoRenouv(i) = id Then
                boolres = True
                Exit For
            End If
        Next i

        S_LigneDejaRenouvellee = boolres

    End Function
    ''' <summary>
    ''' Builds and shows a message box from one recordset row that must contain columns from both
    ''' S_Ordo and S_LigneOrdo. Columns whose names exist in both tables (Id, Libelle, Supprime) are
    ''' read with table-qualified names so the right table's value is used.
    ''' </summary>
    Public Sub S_AfficherInformationsOrdo_EnBase(ByRef rs As DAO.Recordset)
        Dim buffer As String

        buffer = ""

        buffer += "Informations sur l'ordonnance :" & vbCrLf
        buffer += "     Identifiant : " & rs.Fields("S_Ordo.Id").Value & vbCrLf
        buffer += "     Date de l'ordonnance : " & rs.Fields("DateOrdo").Value & vbCrLf
        buffer += "     Libelle : " & rs.Fields("S_Ordo.Libelle").Value & vbCrLf
        buffer += "     Consultant : " & rs.Fields("Consultant").Value & vbCrLf
        buffer += "     Prescripteur : " & rs.Fields("Prescripteur").Value & vbCrLf '25/04/09
        buffer += "     Type : " & rs.Fields("TypeOrdo").Value & vbCrLf
        ' Deletion details appear only when the prescription's own Supprime flag is set. A line's
        ' interruption is reported separately further down.
        If rs.Fields("S_Ordo.Supprime").Value Then
            buffer += "     Supprimée par " & rs.Fields("SupprimePar").Value & " le " & rs.Fields("DateSuppression").Value & vbCrLf
        End If
        buffer += vbCrLf & "Contrôle effectué :" & vbCrLf
        If rs.Fields("ControleBDM").Value = "" Then
            buffer += "     Ordonnance NON CONTROLEE" & vbCrLf
        Else
            buffer += "     Ordonnance contrôlée par : " & rs.Fields("ControleBDM").Value & vbCrLf
            buffer += "     Contrôlée le : " & rs.Fields("DateControle").Value & vbCrLf
            buffer += "     Résultat : " & rs.Fields("ControleOK").Value & vbCrLf
        End If
        buffer += vbCrLf & "Données utilisées pour le contrôle :" & vbCrLf
        ' Any Sexe value other than "H", including an empty one, is shown as female.
        buffer += "     Sexe : " & _
                    IIf(rs.Fields("Sexe").Value = "H", "Masculin", "Féminin") & vbCrLf
        buffer += "     Date de naissance : " & rs.Fields("Dnaiss").Value & vbCrLf
        buffer += "     Taille : " & rs.Fields("taille").Value & vbCrLf
        buffer += "     Poids : " & rs.Fields("poids").Value & vbCrLf
        ' Breastfeeding and amenorrhoea lines are added only for non-male patients. An amenorrhoea
        ' date equal to the 30/12/1899 "no date" value is shown blank.
        If rs.Fields("Sexe").Value <> "H" Then
            buffer += "     Allaitement : " & _
                        IIf(rs.Fields("Allaitement").Value = "1", "Oui", "Non") & vbCrLf
            buffer += "     Date aménorrhée : " & _
                        IIf(rs.Fields("DateAmeno").Value = CDate("30/12/1899"), "", rs.Fields("DateAmeno").Value) & vbCrLf
        End If
        buffer += "     Insuffisance hépatique : " & rs.Fields("InsuffisanceHepatique").Value & vbCrLf
        buffer += "     Créatinine : " & rs.Fields("Creatinine").Value & vbCrLf

        buffer += vbCrLf & "Informations sur la ligne de prescription :" & vbCrLf
        buffer += "     Identifiant : " & rs.Fields("S_LigneOrdo.id").Value & vbCrLf
        buffer += "     BdM utilisée : " & rs.Fields("BDM").Value & vbCrLf
        buffer += "     Concerne l'ALD : " & _
                IIf(rs.Fields("ALD").Value, "Oui", "Non") & vbCrLf
        buffer += "     Traitement au Long Cours (TLC) : " & _
                IIf(rs.Fields("TLC").Value, "Oui", "Non") & vbCrLf

        '23/0/2008
        Select Case (videsinull(rs.Fields("TypeCode")))
            ' The code is printed only when its type is CIP. Other code types produce no code
            ' line.
            Case "CIP"
                buffer += "     CIP : " & rs.Fields("Code").Value & vbCrLf
        End Select

        buffer += "     Presentation : " & rs.Fields("Presentation").Value & vbCrLf
        buffer += "     Nombre d'UP : " & rs.Fields("NombreUP").Value & vbCrLf
        ' A price of zero or less is treated as not set.
        buffer += "     Prix : " & _
                    IIf(rs.Fields("prix").Value <= 0, "Non défini", rs.Fields("prix").Value) & vbCrLf
        buffer += "     Date de début : " & _
                    IIf(rs.Fields("DateDebut").Value = CDate("30/12/1899"), "Non définie", rs.Fields("DateDebut").Value) & vbCrLf
        ' A duration of 0 means not set. Otherwise the unit letter picks the suffix; the N
        ' (minutes) unit accepted by S_DeterminerLibelleDuree is not listed here, so it ends the
        ' line with the bare number.
        If rs.Fields("duree").Value = 0 Then
            buffer += "     Durée : Non définie" & vbCrLf
        Else
            buffer += "     Durée : " & rs.Fields("duree").Value
            Select Case UCase(rs.Fields("Duree_En").Value)
                Case "H"
                    buffer += " Heure(s)" & vbCrLf
                Case "J"
                    buffer += " Jours(s)" & vbCrLf
                Case "S"
                    buffer += " Semaine(s)" & vbCrLf
                Case "M"
                    buffer += " Mois(s)" & vbCrLf
                Case "A"
                    buffer += " An(s)" & vbCrLf
                Case Else
                    buffer += vbCrLf
            End Select
        End If
        buffer += "     Date de fin : " & _
                    IIf(rs.Fields("DateFin").Value = CDate("30/12/1899"), "Non définie", rs.Fields("DateFin").Value) & vbCrLf
        ' Renewal takes priority over interruption: for a renewed line the interruption details
        ' are not shown even if the line is also flagged as deleted.
        If rs.Fields("Renouvelle").Value Then
            buffer += "     Renouvelé par " & rs.Fields("RenouvellePar").Value & " le " & _
                    IIf(rs.Fields("DateRenouvellement").Value = CDate("30/12/1899"), "", rs.Fields("DateRenouvellement").Value) & vbCrLf
        Else
            If rs.Fields("S_LigneOrdo.Supprime").Value Then
                buffer += "     Interrompu par " & rs.Fields("s_ligneordo.SupprimePar").Value & " le " & rs.Fields("s_ligneordo.DateSuppression").Value & vbCrLf
            End If
        End If

        ' Shows the text as an information dialog, which blocks until the user closes it.
        MsgBox(buffer, vbInformation)

    End Sub


    ''' <summary>
    ''' In-memory counterpart of S_AfficherInformationsOrdo_EnBase, reading OrdoStruct_Renamed and
    ''' using FromOADate(0), the same 30/12/1899 date, as "not set". An IndexLigne of 0 or less
    ''' shows only the prescription and patient sections.
    ''' </summary>
    Public Sub S_AfficherInformationsOrdo_EnMemoire(ByVal IndexLigne As Integer)
        Dim buffer As String

        buffer = ""

        With OrdoStruct_Renamed
            buffer += "Informations sur l'ordonnance :" & vbCrLf
            buffer += "     Identifiant : " & CType(.id, String) & vbCrLf
            buffer += "     Date de l'ordonnance : " & CType(.DateOrdo, String) & vbCrLf
            buffer += "     Libelle : " & .Libelle & vbCrLf
            buffer += "     Consultant : " & .consultant & vbCrLf
            buffer += "     Prescripteur : " & .Prescripteur & vbCrLf '25/04/09
            buffer += "     Type : " & .TypeOrdo & vbCrLf
            If .Supprime Then
                buffer += "     Supprimée par " & .SupprimePar & " le " & CStr(.DateSuppression) & vbCrLf
            End If
            buffer += vbCrLf & "Contrôle effectué :" & vbCrLf
            If .ControleBDM = "" Then
                buffer += "     Ordonnance NON CONTROLEE" & vbCrLf
            Else
                buffer += "     Ordonnance contrôlée par : " & .ControleBDM & vbCrLf
                buffer += "     Contrôlée le : " & CStr(.DateControle) & vbCrLf
                buffer += "     Résultat : " & .ControleOK & vbCrLf
            End If
            buffer += vbCrLf & "Données utilisées pour le contrôle :" & vbCrLf
            buffer += "     Sexe : " & _
                        IIf(.Sexe = "H", "Masculin", "Féminin") & vbCrLf
            buffer += "     Date de naissance : " & CType(.dnaiss, String) & vbCrLf
            buffer += "     Taille : " & .taille & vbCrLf
            buffer += "     Poids : " & .poids & vbCrLf
            If .Sexe <> "H" Then
                buffer += "     Allaitement : " & _
                            IIf(.Allaitement = "1", "Oui", "Non") & vbCrLf
                buffer += "     Date aménorrhée : " & _
                             IIf(.DateAmeno = System.DateTime.FromOADate(0), "", .DateAmeno) & vbCrLf
            End If
            buffer += "     Insuffisance hépatique : " & .InsuffisanceHepatique & vbCrLf
            buffer += "     Créatinine : " & .Creatinine & vbCrLf

            If IndexLigne > 0 Then
                With .Lignes(IndexLigne)
                    ' A line with an empty label is treated as blank, and its whole section is
                    ' left out.
                    If .Libelle <> "" Then
                        buffer += vbCrLf & "Informations sur la ligne de prescription :" & vbCrLf
                        buffer += "     Identifiant : " & CType(.idLigneOrdo, String) & vbCrLf
                        buffer += "     BdM utilisée : " & .BDM & vbCrLf
                        buffer += "     Concerne l'ALD : " & _
                                IIf(.ald, "Oui", "Non") & vbCrLf
                        buffer += "     Traitement au Long Cours (TLC) : " & _
                                IIf(.TLC, "Oui", "Non") & vbCrLf

                        '23/0/2008
                        Select Case .TypeCode
                            Case "CIP"
                                buffer += "     CIP : " & .Code & vbCrLf
                        End Select

                        buffer += "     Presentation : " & .Presentation & vbCrLf
                        buffer += "     Nombre d'UP : " & .NombreUP & vbCrLf
                        buffer += "     Prix : " & _
                                    IIf(.prix <= 0, "Non défini", .prix) & vbCrLf
                        buffer += "     Date de début : " & _
                                    IIf(.DateDebut = System.DateTime.FromOADate(0), "Non définie", .DateDebut) & vbCrLf
                        If .duree = 0 Then
                            buffer += "     Durée : Non définie" & vbCrLf
                        Else
                            buffer += "     Durée : " & CStr(.duree)
                            Select Case UCase(.Duree_En)
                                Case "H"
                                    buffer += " Heure(s)" & vbCrLf
                                Case "J"
                                    buffer += " Jours(s)" & vbCrLf
                                Case "S"
                                    buffer += " Semaine(s)" & vbCrLf
                                Case "M"
                                    buffer += " Mois(s)" & vbCrLf
                                Case "A"
                                    buffer += " An(s)" & vbCrLf
                                Case Else
                                    buffer += vbCrLf
                            End Select
                        End If
                        buffer += "     Date de fin : " & _
                                    IIf(.DateFin = System.DateTime.FromOADate(0), "Non définie", .DateFin) & vbCrLf

                        If .Renouvelle Then
                            buffer += "     Renouvelé par " & .RenouvellePar & " le " & CType(.DateRenouvellement, String) & vbCrLf
                        Else
                            If .Supprime Then
                                buffer += "     Interrompu par " & .SupprimePar & " le " & CType(.DateSuppression, String) & vbCrLf
                            End If
                        End If

                        ' A non-blank renewal count adds the label produced by
                        ' S_BCB_LibelleArenouveler, which only this in-memory view shows.
                        If Trim(.NbRenouv) <> "" Then buffer += "     " & S_BCB_LibelleArenouveler(.NbRenouv) & vbCrLf
                    End If

                End With
            End If
        End With

        MsgBox(buffer, vbInformation)

    End Sub

    ''' <summary>
    ''' Formats a duration and its unit letter, case-insensitive. A zero duration, an empty unit or
    ''' an unknown letter gives "". Example: (2, "s") gives "2 Sem.".
    ''' </summary>
    Public Function S_DeterminerLibelleDuree(ByVal duree As Short, ByVal DureeEn As String) As String
        Dim buffer As String

        buffer = ""

        If duree <> 0 And DureeEn <> "" Then
            Select Case UCase(DureeEn)
                Case "N"
                    buffer = CStr(duree) & " Min."
                Case "H"
                    buffer = CStr(duree) & " Heure(s)"
                Case "J"
                    buffer = CStr(duree) & " Jour(s)"
                Case "S"
                    buffer = CStr(duree) & " Sem."
                Case "M"
                    buffer = CStr(duree) & " Mois(s)"
                Case "A"
                    buffer = CStr(duree) & " Année(s)"
            End Select
        End If

        S_DeterminerLibelleDuree = buffer

    End Function

    ''' <summary>
    ''' Works out a line's status label and flags, checked in order: a renewal date gives
    ''' "Renouvelé", then the deleted flag gives "Interrompu", and then, for non-TLC lines only, an
    ''' end date in the past gives "Terminé". Anything else is "En cours". At most one flag is set,
    ''' and "Terminé" sets none.
    ''' </summary>
    Public Sub S_DeterminerLibelleEtat(ByVal Libelle As String, ByVal TLC As Boolean, ByVal DateFin As Date, ByVal DateRenouvellement As Date, ByVal Supprime As Boolean, ByRef outLibelle As String, ByRef outEC As Boolean, ByRef outInterrompu As Boolean, ByRef outRenouvelle As Boolean, ByVal datesuppression As Date)
        outEC = False
        outInterrompu = False
        outRenouvelle = False

        If TLC = False Then
            If DateRenouvellement <> System.DateTime.FromOADate(0) Then
                outLibelle = "Renouvelé le " & System.Convert.ToDateTime(DateRenouvellement).ToString("dd/MM/yyyy")
                outRenouvelle = True
            Else
                If Supprime Then
                    outLibelle = "Interrompu le " & System.Convert.ToDateTime(datesuppression).ToString("dd/MM/yyyy")
                    outInterrompu = True
                Else
                    ' The end date is compared with Now, time included, so a DateFin of today at
                    ' midnight already counts as finished once the day has begun. An unset end
                    ' date (OLE date 0) keeps the line in progress.
                    If DateFin <> System.DateTime.FromOADate(0) And DateFin < Now Then
                        outLibelle = "Terminé le " & System.Convert.ToDateTime(DateFin).ToString("dd/MM/yyyy")
                    Else
                        outLibelle = "En cours"
                        outEC = True
                    End If
                End If
            End If
        Else
            ' For a long-term (TLC) line, end dates are ignored. A blank label gives an empty
            ' status with all three flags left False.
            If Trim(Libelle) <> "" Then
                If DateRenouvellement <> System.DateTime.FromOADate(0) Then
                    outLibelle = "Renouvelé le " & System.Convert.ToDateTime(DateRenouvellement).ToString("dd/MM/yyyy")
                    outRenouvelle = True
                Else
                    If Supprime Then
                        outLibelle = "Interrompu le " & System.Convert.ToDateTime(datesuppression).ToString("dd/MM/yyyy")
                        outInterrompu = True
                    Else
                        outLibelle = "En cours"
                        outEC = True
                    End If
                End If
            Else
                outLibelle = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the distinct dictionary labels linked to one prescription and one line, joined with
    ''' ", " (for example "A, B"), or "" when there are none. The result is typed Object but is
    ''' built as a string.
    ''' </summary>
    Public Function S_LibellePathologies(ByRef db As DAO.Database, ByVal noordo As Integer, ByVal noligneordo As Integer) As Object
        Dim rs As DAO.Recordset
        Dim buffer As Object
        buffer = ""

        rs = db.OpenRecordset("SELECT DISTINCT S_Dictionnaire.libelle " & _
                "FROM S_DonneeOrdo LEFT JOIN S_Dictionnaire ON S_DonneeOrdo.iddictionnaire = S_Dictionnaire.id " & _
                "WHERE (((S_DonneeOrdo.idordo)=" & noordo & ") AND ((S_DonneeOrdo.idligneordo)=" & noligneordo & "))", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        Do While Not rs.EOF
            ' The separator is added only once buffer already holds text, so the list never starts
            ' with a comma.
            buffer = buffer & IIf(buffer = "", "", ", ") & rs.Fields("libelle").Value
            rs.MoveNext()
        Loop

        rs.Close()
        S_LibellePathologies = buffer
    End Function

    ''' <summary>
    ''' The next free id of a table: its highest id plus one, or 1 when the table is empty.
    ''' </summary>
    Public Function S_ProchainId(ByVal db As DAO.Database, ByVal table As String) As Integer
        Dim rs As DAO.Recordset = db.OpenRecordset("select max(id) as maxid from " & table, DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
        S_ProchainId = zerosinull(rs.Fields("maxid")) + 1
        rs.Close()
    End Function

    ''' <summary>
    ''' Deletes a prescription by mode, case-insensitive. "P" removes its rows from every related
    ''' table, "L" only marks the prescription and its lines as deleted, and any other mode shows a
    ''' message and ends the whole application with End.
    ''' </summary>
    Public Sub S_SupprimerOrdonnance(ByRef db As DAO.Database, ByVal noordo As Integer, ByVal consultant As String, ByVal Mode As String)
        Dim rs As DAO.Recordset, rs2 As DAO.Recordset

        Select Case UCase(Mode)
            ' Child tables (posology data, coded data, lines) are cleared before the S_Ordo row
            ' itself, so no child row is left pointing to a prescription that no longer exists.
            Case "P" 'suppression physique
                ' When g_SQL is False, each table is emptied with one DELETE statement.
                If g_SQL = False Then
                    db.Execute("delete from BCB_Type_PosoDec where idordo = " & noordo)
                    db.Execute("delete from BCB_Type_Posologie where idordo = " & noordo)

                    db.Execute("delete from S_DonneeOrdo where idordo = " & noordo)
                    db.Execute("delete from S_LigneOrdo where idordo = " & noordo)
                    db.Execute("delete from S_Ordo where id = " & noordo)
                Else
                    ' When g_SQL is True, rows are instead opened and deleted one at a time, in
                    ' the same table order as the DELETE branch.
                    rs2 = db.OpenRecordset("select * from BCB_Type_PosoDec where idordo = " & noordo, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                    While Not rs2.EOF
                        ' Each row's delete runs in its own transaction, so a failure part-way
                        ' keeps the rows already deleted.
                        UpgradeSupport.DAODBEngine_definst.BeginTrans()
                        rs2.Delete()
                        UpgradeSupport.DAODBEngine_definst.CommitTrans()
                        rs2.MoveNext()
                    End While

                    rs2.Close()
                    rs2 = db.OpenRecordset("select * from BCB_Type_Posologie where idordo = " & noordo, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                    While Not rs2.EOF
                        UpgradeSupport.DAODBEngine_definst.BeginTrans()
                        rs2.Delete()
                        UpgradeSupport.DAODBEngine_definst.CommitTrans()
                        rs2.MoveNext()
                    End While

                    rs2.Close()
                    rs2 = db.OpenRecordset("select * from S_DonneeOrdo where idordo = " & noordo, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                    While Not rs2.EOF
                        UpgradeSupport.DAODBEngine_definst.BeginTrans()
                        rs2.Delete()
                        UpgradeSupport.DAODBEngine_definst.CommitTrans()
                        rs2.MoveNext()
                    End While

                    rs2.Close()
                    rs2 = db.OpenRecordset("select * from S_LigneOrdo where idordo = " & noordo, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                    While Not rs2.EOF
                        UpgradeSupport.DAODBEngine_definst.BeginTrans()
                        rs2.Delete()
                        UpgradeSupport.DAODBEngine_definst.CommitTrans()
                        rs2.MoveNext()
                    End While

                    rs2.Close()
                    rs2 = db.OpenRecordset("select * from S_Ordo where id = " & noordo, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                    While Not rs2.EOF
                        UpgradeSupport.DAODBEngine_definst.BeginTrans()
                        rs2.Delete()
                        UpgradeSupport.DAODBEngine_definst.CommitTrans()
                        rs2.MoveNext()
                    End While
                    rs2.Close()

                End If
            ' Logical deletion leaves all rows in place, stamping the consultant and the current
            ' time on the prescription and on each of its lines.
            Case "L" 'suppression logique
                rs = db.OpenRecordset("select * from S_Ordo where id = " & noordo, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                rs2 = db.OpenRecordset("select * from S_LigneOrdo where idordo = " & noordo, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                If Not rs.EOF Then
                    rs.Edit()
                    rs.Fields("Supprime").Value = True
                    rs.Fields("SupprimePar").Value = consultant
                    rs.Fields("DateSuppression").Value = Now
                    rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                End If
                While Not rs2.EOF
                    rs2.Edit()
                    ' Each line's Information text is overwritten with a fixed note, replacing
                    ' whatever it held before.
                    rs2.Fields("Information").Value = "Suppression complète de l'ordonnance"
                    rs2.Fields("Supprime").Value = True
                    rs2.Fields("SupprimePar").Value = consultant
                    rs2.Fields("DateSuppression").Value = Now
                    rs2.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                    rs2.MoveNext()
                End While
                rs.Close()
                rs2.Close()


            Case Else
                ' End stops the whole process immediately, so an invalid mode is never returned to
                ' the caller.
                MsgBox("DEBUG : Argument 'mode' invalide dans la fonction S_SupprimerOrdonnance", CInt(MsgBoxStyle.Critical))
                End

        End Select

    End Sub

    ''' <summary>
    ''' Refreshes the professional details stored in one INI file from the ePrescription lookup,
    ''' keyed by the RPPS value found in the file's licence section.
    ''' </summary>
    Public Sub majUtilisateur(ini As String)
        ' recuperer le RPPS
        Dim buffer = Space(255)
        ' GetPrivateProfileString returns the number of characters it copied, up to the 250
        ' allowed here. Left(buffer, res) trims the space padding, and a missing key yields "".
        Dim res As Integer = GetPrivateProfileString("licence", "RPPS", "", buffer, 250, ini)
        ' The stored value is prefixed with "8" before the lookup. With no RPPS key, the lookup is
        ' made with "8" alone.
        Dim RPPS As String = "8" + Left(buffer, res)
        Dim listAnnuaire As List(Of CDAReader.annuaireSante) = ePrescription.getInfosPSIdent(RPPS)
        Dim Comp As CDAReader.annuaireSante = Nothing

        ' Only the first match is used. With no match, the INI file is left unchanged.
        If listAnnuaire.Count() > 0 Then
            Comp = listAnnuaire(0)
        End If

        If Comp IsNot Nothing Then
            res = WritePrivateProfileString("licence", "adresse", Comp.rue, ini)
            res = WritePrivateProfileString("licence", "cp", Comp.cp, ini)
            res = WritePrivateProfileString("licence", "ville", Comp.ville, ini)
            res = WritePrivateProfileString("licence", "specialite", Comp.secteurActivite, ini)
            res = WritePrivateProfileString("licence", "titre", Comp.titre, ini)
            res = WritePrivateProfileString("licence", "telephone", Comp.tel, ini)

            ' The messaging address is stored with ":1" appended.
            Dim emailadressSTARTTLs = Comp.mailMsSante + ":1"

            ' The mail address goes into the MsSante section of a separate INI file returned by
            ' getConfigIniMsSante, not into the file passed in.
            Dim fini As String = structures_publiques_generalesVB.teleservices_dossier_patient.getConfigIniMsSante()
            WritePrivateProfileString("MsSante", "emails", emailadressSTARTTLs, fini)

        End If
    End Sub


    ''' <summary>
    ''' Runs the refresh in two phases, logging each: first every correspondent row in "confrere",
    ''' then the main INI file followed by each user's own INI file listed in "utilisateurs".
    ''' </summary>
    Public Sub onMajPsBase()

        Log("Mise à Jour des Correspondants")
        Dim rs As DAO.Recordset = Nothing
        rs = mydb.OpenRecordset("confrere")
        While rs.EOF = False
            ' Correspondents are looked up with their stored identifier exactly as it is, without
            ' the "8" prefix that majUtilisateur adds.
            Dim rpps As String = videsinull(rs.Fields("identifiant"))
            If rpps.Length > 0 Then
                Dim listAnnuaire As List(Of CDAReader.annuaireSante) = ePrescription.getInfosPSIdent(rpps)
                Dim Comp As CDAReader.annuaireSante = Nothing
                If listAnnuaire.Count() > 0 Then Comp = listAnnuaire(0)
                If Comp IsNot Nothing Then
                    rs.Edit()
                    Log("Mise à Jour du Correspondant :" + Comp.nom.ToUpper() + " " + Comp.prenom)
                    rs.Fields("nom").Value = Comp.nom
                    rs.Fields("prenom").Value = Comp.prenom
                    rs.Fields("adresse").Value = Comp.adresse

                    ' Name and address are always overwritten from the lookup, but the phone
                    ' numbers are filled in only when empty, so numbers already entered locally
                    ' are kept.
                    If videsinull(rs.Fields("tel")).Length = 0 Then rs.Fields("tel").Value = Comp.tel
                    If videsinull(rs.Fields("telp")).Length = 0 Then rs.Fields("telp").Value = Comp.tel2
                    rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                End If
            End If
            rs.MoveNext()
        End While
        rs.Close()
        Log("Mise à Jour des Correspondants Terminée")

        Log("Mise à Jour des Utilisateurs")
        ' The main INI file named by Filenameini is refreshed first. Users with an empty Ini
        ' column are then skipped.
        majUtilisateur(Filenameini)
        rs = mydb.OpenRecordset("utilisateurs")
        While rs.EOF = False
            Dim INIuser As String = videsinull(rs.Fields("Ini"))
            If INIuser.Length > 0 Then
                majUtilisateur(INIuser)
            End If
            rs.MoveNext()
        End While
        rs.Close()
        Log("Mise à Jour des Utilisateurs Terminée")
    End Sub
End Module
