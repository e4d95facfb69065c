' Implements the button and menu actions of the prescription editor: removing or interrupting a
' line, restoring removed lines from a bin, moving lines, inserting blank lines and opening the
' BCB check. All of them work on the shared S_General.OrdoStruct_Renamed.Lignes array, whose real
' lines run from index 1 while index 0 is used as swap space, and on LigneEC, the selected line,
' where 0 means none. After a change most handlers redraw with AfficherLignes, reselect with
' SelectionnerLigne, refresh the buttons and call OrdonnanceEstModifiee. Lines removed for good go
' into the Corbeille array, which btnCorbeille_Click lists as menu items and mnuItem_Click puts
' back.
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DAO

Partial Friend Class OrdoStruct
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' When True, btnBCB_Click passes mode 2 instead of 0 to S_BCB_Saisie.
    ''' </summary>
    Private AlertesBCb As Boolean

    Private Sub btnSupprimer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSupprimer.Click

        Dim L As Integer

        Dim TexteMotif As String
        Dim VerifierAuChangementDeLaGrille As Boolean

        If btnSupprimer.Enabled = 0 Then
            'logiquement le bouton doit être inactif #$3099fv10
            ' cela se produit quand la date de modif du patient est incohérente
            Exit Sub
        End If

        ' Lines of an unsaved prescription (id 0), and blank lines, are taken out of the array;
        ' other lines stay in it and are only flagged as interrupted below.
        If S_General.OrdoStruct_Renamed.id = 0 Or S_General.OrdoStruct_Renamed.Lignes(LigneEC).Libelle = "" Then 'suppression définitive #$3099fv10

            ' From here on, a runtime error skips to the next statement instead of leaving the
            ' handler.
            On Error Resume Next

            ' LigneEC 0 means no line is selected, and Lignes(0) is swap space rather than a line,
            ' so there is nothing to remove.
            If LigneEC = 0 Then Exit Sub

            ' The copy goes to Corbeille before the removal so that it can be restored later
            ' through the bin menu.
            S_General.S_AjouterLigneTableau(Corbeille, S_General.OrdoStruct_Renamed.Lignes(LigneEC))
            ' Only lines with a BDM value trigger the prescription check afterwards; removing a
            ' blank or free-text line skips it.
            If S_General.OrdoStruct_Renamed.Lignes(LigneEC).BDM <> "" Then VerifierAuChangementDeLaGrille = 1
            S_General.S_SupprimerLigneTableau(S_General.OrdoStruct_Renamed.Lignes, LigneEC)
            L = LigneEC
            AfficherLignes()
            SelectionnerLigne(L)
            OrdonnanceEstModifiee()
            '
            If VerifierAuChangementDeLaGrille Then VerifierOrdonnance(0, 0)

        Else

            If S_General.OrdoStruct_Renamed.Lignes(LigneEC).Supprime Then 'traitement déjà interrompu : corrige le motif d'interruption #$3099fv10

                TexteMotif = InputBox("Si vous le souhaitez, vous pouvez corriger le motif de l'interruption")
                ' InputBox returns an empty string on Cancel, so an empty answer keeps the
                ' previous reason.
                If TexteMotif <> "" Then 'nouveau motif $$2023
                    S_General.OrdoStruct_Renamed.Lignes(LigneEC).Information_Renamed = TexteMotif
                    AfficherLignes()
                    OrdonnanceEstModifiee()
                End If

            Else

                If MsgBox("Confirmez-vous l'interruption de ce traitement ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

                    TexteMotif = InputBox("Si vous le souhaitez, vous pouvez indiquer le motif de l'interruption")

                    ' The line is kept and stamped with who stopped it, when and why.
                    S_General.OrdoStruct_Renamed.Lignes(LigneEC).Supprime = True
                    S_General.OrdoStruct_Renamed.Lignes(LigneEC).SupprimePar = consultant
                    S_General.OrdoStruct_Renamed.Lignes(LigneEC).DateSuppression = Now
                    ' The reason may be empty if the user cancelled the input box.
                    S_General.OrdoStruct_Renamed.Lignes(LigneEC).Information_Renamed = TexteMotif
                    AfficherLignes()
                    OrdonnanceEstModifiee()

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' The parameter is ByRef, so a clamped index is written back to the caller's variable. A value
    ''' of 0 or less, or an empty array, clears the grid selection and sets LigneEC to 0.
    ''' PositionnerBoutons runs in both cases.
    ''' </summary>
    Private Sub SelectionnerLigne(ByRef ligne)

        If ligne > 0 And UBound(S_General.OrdoStruct_Renamed.Lignes) > 0 Then

            If ligne > UBound(S_General.OrdoStruct_Renamed.Lignes) Then ligne = UBound(S_General.OrdoStruct_Renamed.Lignes)

            With S_General.OrdoStruct_Renamed.Lignes(ligne)

                If .LigneDebut >= 0 And .LigneDebut >= 0 Then
                    ' LigneDebut is the grid row where the line starts. The first four cells of
                    ' that row are selected.
                    For i As Integer = 0 To 3
                        g.Rows(.LigneDebut).Cells(i).Selected = True
                    Next
                End If

            End With

            LigneEC = ligne

        Else

            DeselectionnerGrille()
            LigneEC = 0

        End If

        PositionnerBoutons()

    End Sub

    Private Sub btnCorbeille_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCorbeille.Click

        On Error Resume Next

        Dim i As Integer
        Dim c As Short = 0
        ' The menu text says insert when a line is selected and add when none is.
        Dim prefixe As String = IIf(LigneEC > 0, "Insérer '", "Ajouter '")

        If UBound(Corbeille) > 0 Then
            ' Items above index 0 are hidden first, so items left over from a longer bin do not
            ' show. Each entry is then shown again below.
            For i = 1 To mnuItem.Count() - 1
                mnuItem.Item(i).Visible = 0
            Next
            ' Newest entries come first. With UBound(Corbeille) = 3, item 0 shows Corbeille(3),
            ' item 1 shows Corbeille(2) and item 2 shows Corbeille(1).
            For i = UBound(Corbeille) To 1 Step -1
                ' A menu item is created when the bin holds more entries than the menu has items.
                If c > mnuItem.Count() - 1 Then mnuItem.Load(c)
                If Trim(Corbeille(i).Libelle) <> "" Then
                    mnuItem.Item(c).Text = prefixe & Corbeille(i).Libelle & " [" & Corbeille(i).Posologie 'ajout ici les posologies personnalisées #Libelle
                    ' Texts longer than 100 characters are cut to 100 and closed with "...]'" so
                    ' the bracket and quote are still there.
                    If Len(mnuItem.Item(c).Text) > 100 Then
                        mnuItem.Item(c).Text = Strings.Left(mnuItem.Item(c).Text, 100) & "...]'"
                    Else
                        mnuItem.Item(c).Text = mnuItem.Item(c).Text & "]'"
                    End If
                Else
                    mnuItem.Item(c).Text = prefixe & "[Saut de ligne]'"
                End If
                mnuItem.Item(c).Visible = True
                c = c + 1
            Next i
        End If

    End Sub

    Public Sub mnuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuItem.Click

        Dim Index As Short = mnuItem.GetIndex(eventSender)
        On Error Resume Next
        Dim c As Integer
        Dim ligne As Integer

        ligne = LigneEC
        ' Undoes the order used when the menu was built: with UBound 3, menu index 0 gives c = 3.
        ' When c is 0 or less there is no entry, so nothing is inserted.
        c = UBound(Corbeille) - Index
        If c > 0 Then
            S_General.S_InsererLigneTableau(S_General.OrdoStruct_Renamed.Lignes, Corbeille(c), ligne)
            ' The entry leaves the bin once it is back in the prescription, so it cannot be
            ' restored twice.
            S_General.S_SupprimerLigneTableau(Corbeille, c)
        End If
        AfficherLignes()
        SelectionnerLigne(ligne + 1)
        PositionnerBoutons()
        OrdonnanceEstModifiee()
        VerifierOrdonnance(0, 0)

    End Sub
    Private Sub btnMonter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMonter.Click

        If btnMonter.Enabled = 0 Then Exit Sub
        If LigneEC >= 2 And LigneEC <= UBound(S_General.OrdoStruct_Renamed.Lignes) Then
            S_General.OrdoStruct_Renamed.Lignes(0) = S_General.OrdoStruct_Renamed.Lignes(LigneEC)
            S_General.OrdoStruct_Renamed.Lignes(LigneEC) = S_General.OrdoStruct_Renamed.Lignes(LigneEC - 1)
            S_General.OrdoStruct_Renamed.Lignes(LigneEC - 1) = S_General.OrdoStruct_Renamed.Lignes(0)
            Dim i As Integer = LigneEC - 1
            AfficherLignes()
            SelectionnerLigne(i)
            PositionnerBoutons()
            OrdonnanceEstModifiee()
        End If

    End Sub
    Private Sub btnDescendre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDescendre.Click

        If btnDescendre.Enabled = 0 Then Exit Sub
        ' The last line cannot move down. The swap mirrors btnMonter_Click, and the selection
        ' follows the moved line to LigneEC + 1.
        If LigneEC >= 1 And LigneEC < UBound(S_General.OrdoStruct_Renamed.Lignes) Then
            S_General.OrdoStruct_Renamed.Lignes(0) = S_General.OrdoStruct_Renamed.Lignes(LigneEC)
            S_General.OrdoStruct_Renamed.Lignes(LigneEC) = S_General.OrdoStruct_Renamed.Lignes(LigneEC + 1)
            S_General.OrdoStruct_Renamed.Lignes(LigneEC + 1) = S_General.OrdoStruct_Renamed.Lignes(0)
            Dim i As Integer = LigneEC + 1
            AfficherLignes()
            SelectionnerLigne(i)
            PositionnerBoutons()
            OrdonnanceEstModifiee()
        End If

    End Sub

    Private Sub btnSautLigne_Click(sender As Object, e As EventArgs) Handles btnSautLigne.Click

        Dim i As Integer
        Dim LigneVierge As S_General.T_LigneOrdoStruct = Nothing

        If btnSautLigne.Enabled = 0 Then Exit Sub

        ' The Pathologies array gets one element so that the blank line does not carry a Nothing
        ' array.
        ReDim LigneVierge.Pathologies(0)

        ' The line selected afterwards is LigneEC + 1.
        i = LigneEC + 1

        S_General.S_InsererLigneTableau(S_General.OrdoStruct_Renamed.Lignes, LigneVierge, LigneEC)
        AfficherLignes()
        SelectionnerLigne(i)
        PositionnerBoutons()
        OrdonnanceEstModifiee()

    End Sub

#Region "BCB"

    Private Sub btnBCB_Click(sender As Object, e As EventArgs) Handles btnBCB.Click

        ' The wait cursor is put back on both exit paths.
        Cursor.Current = Cursors.WaitCursor

        If btnBCB.Enabled = 0 Then 'bouton non actif #$3099fv10
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' Unsaved antecedent text and physiological data are saved first. BCB is then reloaded,
        ' but only if something was saved, and the flags are cleared so the data is not saved
        ' again.
        If Form4ord.l_savetextante = True Then Form4ord.save_antetext()
        If Form4ord.l_savephysio = True Then Form4ord.save_physio()

        If Form4ord.l_savetextante = True Or Form4ord.l_savephysio = True Then
            S_BCB.S_BCB_ChargerPatient(db, IdPatient, 0) 'rafraichissement bcb pour prendre en compte l'indication et le poids en cas d'enregistrement avant un appel alertes #$2023
            Form4ord.l_savetextante = False
            Form4ord.l_savephysio = False
        End If

        S_BCB.S_BCB_ChargerTraitementsEnCoursPatient(db, IdPatient, 0)

        ReporterModificationsDansBCB()

        ' The last three flags are True only for a prescription that already has an id.
        S_BCB.S_BCB_Saisie("", IIf(AlertesBCb, 2, 0), S_General.OrdoStruct_Renamed.id <> 0, S_General.OrdoStruct_Renamed.id <> 0, S_General.OrdoStruct_Renamed.id <> 0)

        ' The event is raised first; after that the height and weight are copied from Form2's text
        ' boxes into the prescription.
        If S_BCB.BCB_Params.PoidsOuTailleModifies Then
            RaiseEvent PoidsOuTailleModifies(Me, Nothing)
            S_General.OrdoStruct_Renamed.taille = Form2._textinf1_1.Text
            S_General.OrdoStruct_Renamed.poids = Form2._textinf1_0.Text
        End If
        TraiterModificationsEffectueesDansBCB()
        AfficherLignes()
        VerifierOrdonnance(0, 0)

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Matches BCB lines to prescription lines by idLigneOrdo. Prescription indexes start at 1 and
    ''' BCB indexes at 0.
    ''' </summary>
    Private Sub ReporterModificationsDansBCB()

        Dim i, j As Integer
        Dim TrouveLigneEC As Boolean

        Cursor.Current = Cursors.WaitCursor

        'reporter les modifications sur les lignes courantes

        For i = 1 To UBound(S_General.OrdoStruct_Renamed.Lignes)
            For j = 0 To UBound(S_BCB.BCB_Ordonnance.BCB_LigneOrdonnance)
                If S_BCB.BCB_Ordonnance.BCB_LigneOrdonnance(j).idLigneOrdo = S_General.OrdoStruct_Renamed.Lignes(i).idLigneOrdo Then
                    ' An empty reference CIP code takes the entered one. Because of Exit For, only
                    ' the first matching BCB line is updated.
                    If S_BCB.BCB_Ordonnance.BCB_LigneOrdonnance(j).PosoReference.Code_CIP = "" Then S_BCB.BCB_Ordonnance.BCB_LigneOrdonnance(j).PosoReference.Code_CIP = S_BCB.BCB_Ordonnance.BCB_LigneOrdonnance(j).PosoSaisie.Code_CIP
                    Exit For
                End If
            Next
        Next

        'supprimer les lignes effacées

        For i = 0 To UBound(S_BCB.BCB_Ordonnance.BCB_LigneOrdonnance)
            TrouveLigneEC = False
            For j = 1 To UBound(S_General.OrdoStruct_Renamed.Lignes)
                If S_BCB.BCB_Ordonnance.BCB_LigneOrdonnance(i).idLigneOrdo = S_General.OrdoStruct_Renamed.Lignes(j).idLigneOrdo Then
                    TrouveLigneEC = True
                    Exit For
                End If
            Next
            ' A BCB line that matches no line still in the prescription has its reference CIP code
            ' cleared.
            If TrouveLigneEC = False Then S_BCB.BCB_Ordonnance.BCB_LigneOrdonnance(i).PosoReference.Code_CIP = ""
        Next

        Cursor.Current = Cursors.Default

    End Sub
#End Region

End Class
