Partial Class Formparamfliens

    ''' <summary>The link this window configures: "ag2035", "vidal", "bcb" or "save" ("save2" once the second backup layout is chosen); set by the opener.</summary>
    Public g_vtypelien As String = ""
    ''' <summary>The message shown once the Ag2035 link is saved.</summary>
    Private l_message As String = ""

    ''' <summary>Opens the window on one link: ag2035, vidal, bcb or save.</summary>
    Public Sub ouvrirlien(ByVal typelien As String)
        ' The link type is stored before the window is shown so it is already set while the dialog
        ' runs; Hide comes first because ShowDialog cannot be called on a form that is already
        ' visible.
        g_vtypelien = typelien
        Me.Hide()
        ' ShowDialog blocks, so ouvrirlien returns only once the window is closed.
        Me.ShowDialog()
    End Sub

    ''' <summary>The field's value as text; Null gives "".</summary>
    Private Function nz(ByVal champ As Object) As String
        ' A DAO field is unwrapped to its value, so field objects and plain values go through the
        ' same null test.
        If TypeOf champ Is DAO.Field Then champ = CType(champ, DAO.Field).Value
        ' Both Nothing and DBNull give "", so callers can compare the result without a null check.
        If champ Is Nothing OrElse IsDBNull(champ) Then Return ""
        Return CStr(champ)
    End Function

    Private Function lireini(ByVal section As String, ByVal cle As String, ByVal defaut As String) As String
        ' The buffer is padded with 1024 spaces, and the API returns how many characters it
        ' copied; Left keeps only those, so a stored "yes" gives l = 3 and "yes". A missing key
        ' copies the default instead.
        Dim Buffer As String = Space(1024)
        Dim l As Integer = GetPrivateProfileString(section, cle, defaut, Buffer, 1023, Filenameini)
        Return Strings.Left(Buffer, l)
    End Function

    ''' <summary>Removes the CIP codes that the Vidal interaction check keeps with the prescriptions (ordonnance.cip).</summary>
    Private Sub supVidalCip()
        DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Exclamation
        ' DefaultButton2 makes No the default button, and any answer other than Yes leaves without
        ' touching the database.
        Response = MsgBox("Les codes CIP mémorisés avec les ordonnances pour le contrôle des interactions vont être supprimés." & vbCrLf & "Voulez vous vraiment poursuivre ?", DgDef, "Suppression")
        If Response <> MsgBoxResult.Yes Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        ' The update has no WHERE clause, so the cip column is emptied on every prescription row.
        mydb.Execute("update ordonnance set cip = Null")
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>Fills the backup frame from the keys that savconfsave writes.</summary>
    Sub loadconfsave()
        ' The box is checked only when the stored text equals "yes"; a missing key falls back to
        ' "no", which leaves it unchecked.
        Check_save.Checked = (lireini("Options", "msgbackup", "no") = "yes")
        text_exesave.Text = lireini("path", "fisibackup", "")
        text_def.Text = lireini("fisibackup", "backupbks", "")
        text_dest.Text = lireini("fisibackup", "fichierdest", "")
        Label_drive.Text = lireini("fisibackup", "unitedest", "")
        Check1.Checked = (lireini("Options", "compressionZip", "0") = "1")
        ' Each load routine moves its frame to the same corner and brings it to front, so the
        ' frame loaded last is the one shown.
        framesave.Top = 0
        framesave.Left = 4
        framesave.BringToFront()
    End Sub

    ''' <summary>Fills the second backup frame from the keys that savconfsave2 writes.</summary>
    Sub loadconfsave2()
        Dim fichier As String
        Check_save2.Checked = (lireini("Options", "msgbackup", "no") = "yes")
        text_exesave2.Text = lireini("path", "fisibackup", "")
        ' "1" selects the uncompressed layout and its own keys; any other value, including the
        ' default "0", reads the compression keys instead.
        If lireini("Options", "noncomprbcpy", "0") = "1" Then
            _OptionComp_1.Checked = True
            fichier = lireini("Options", "backupfile", "")
            Text_def2.Text = lireini("Options", "backuplist", "")
            Text_def3.Text = lireini("Options", "nonsynchro", "")
            Dim n As Integer = Val(lireini("Options", "noncompnbversion", "1"))
            ' The stored count n maps to list index n - 1, so "3" selects index 2; a value outside
            ' 1 to the item count leaves the selection unchanged.
            If n >= 1 And n <= Combo_Copies.Items.Count Then Combo_Copies.SelectedIndex = n - 1
        Else
            _OptionComp_0.Checked = True
            Text_def2.Text = lireini("Options", "compressionbackuplist", "")
            fichier = lireini("Options", "compressionbackupfile", "")
        End If
        ' The destination is stored as drive:\path.
        If Mid(fichier, 2, 2) = ":\" Then
            Label_drive2.Text = Strings.Left(fichier, 1)
            Text_dest2.Text = Mid(fichier, 4)
        Else
            Text_dest2.Text = fichier
        End If
        Check4.Checked = (lireini("Options", "logbackup", "0") = "1")
        framesave2.Top = 0
        framesave2.Left = 4
        framesave2.BringToFront()
    End Sub

    ''' <summary>Fills the Vidal frame from the keys that savconfvidal writes.</summary>
    Sub loadconfvidal()
        CheckActividal.Checked = (lireini("vidal", "lien", "no") = "yes")
        ' Only "1" selects manual checking; any other stored value selects automatic.
        If lireini("vidal", "ctlinter", "1") = "1" Then Optionmanuvidal.Checked = True Else Optionautovidal.Checked = True
        Checkvidal1.Checked = (lireini("vidal", "ctlcip", "no") = "yes")
        Checkmemovidal.Checked = (lireini("vidal", "memofiltre", "no") = "yes")
        Checkcloseafter.Checked = (lireini("vidal", "closeafter", "no") = "yes")
        ComboCARvidal.Text = lireini("vidal", "nbrcar", "3")
        ComboBox_temps_init.Text = lireini("vidal", "temps_init", "0")
        CheckBox_init.Checked = (lireini("vidal", "StaticMessage", "0") = "1")
        ' The interaction threshold list: its Value is what is stored.
        If Combovidal.Items.Count = 0 Then
            For i As Integer = 1 To 4
                Combovidal.Items.Add(New ValueDescriptionPair(CStr(i), "Niveau " & i))
            Next
        End If
        Dim seuil As String = lireini("vidal", "seuil", "2")
        ' The item whose Value equals the stored threshold is selected; with no match the
        ' selection stays as it was.
        For i As Integer = 0 To Combovidal.Items.Count - 1
            If CStr(CType(Combovidal.Items(i), ValueDescriptionPair).Value) = seuil Then Combovidal.SelectedIndex = i
        Next
        ' The check is inverted: it is set only when affdci is "0", so the default "1" leaves it
        ' unchecked.
        Checkdcispe.Checked = (lireini("vidal", "affdci", "1") = "0")
        Dim idx As Integer = Val(lireini("vidal", "tabindex", "-1"))
        ' The default -1 clears the selection, and an index at or above the item count is ignored.
        If idx < Combotab.Items.Count Then Combotab.SelectedIndex = idx
        ' With Option Strict Off the number converts straight to a CheckState, so "1" gives
        ' Checked and "0" Unchecked.
        Check1.CheckState = Val(lireini("vidal", "ctlcid", "0"))
        Check2.CheckState = Val(lireini("vidal", "profilcid", "0"))
        Check3.CheckState = Val(lireini("vidal", "antecid", "0"))
        Text_AdUti.Text = lireini("vidal", "AdUti", "")
    End Sub

    ''' <summary>Fills the BCB frame from the keys that savconfBCB writes.</summary>
    Sub loadconfBCB()
        CheckActiverBCB.Checked = (lireini("BCB", "Lien", "0") = "1")
        Check_Ante_BCB.Checked = (lireini("option", "AnteStruct", "0") = "1")
        Check_eprescription.Checked = (lireini("option", "Eprescription", "0") = "1")
        Check_epres_DMP.Checked = (lireini("option", "Epres_DMP", "0") = "1")
        Check_epres_traces.Checked = (lireini("option", "Epres_traces", "0") = "1")
        Check_epres_envoyer.Checked = (lireini("option", "Epres_envoyer", "0") = "1")
        Check_ordo_BCB.Checked = (lireini("ordo_struct", "ordo_struct", "0") = "1")
        TextPathBCB.Text = lireini("BCB", "dossier", "")
        Dim n As Integer = Val(lireini("BCB", "MinLettreRecherche", "3"))
        ' Same n - 1 mapping as the copy count: the default "3" selects index 2.
        If n >= 1 And n <= Combo1.Items.Count Then Combo1.SelectedIndex = n - 1
        CheckBoitage.CheckState = Val(lireini("BCB", "AfficherBoitage", "0"))
        CheckPrixBCB.CheckState = Val(lireini("BCB", "AfficherPrix", "0"))
        CheckPrixBCB_U.CheckState = Val(lireini("BCB", "AfficherPrix_U", "0"))
        tbSAM.Text = lireini("BCB", "SAMIgnores", "")
        CheckSAM.CheckState = Val(lireini("BCB", "AfficherSAM", "0"))
        CheckBoxModePrise.CheckState = Val(lireini("BCB", "CocherModePrise", "0"))
        CheckBoxMaxPrise.CheckState = Val(lireini("BCB", "CocherMaxPrise", "0"))
        CheckBoxCommentaire.CheckState = Val(lireini("BCB", "CocherCommentaire", "0"))
        _CheckAlertes_0.Checked = (lireini("BCB", "DesactiverAlertesSurInteractions", "0") = "1")
        _CheckAlertes_1.Checked = (lireini("BCB", "DesactiverAlertesSurAllergies", "0") = "1")
        _CheckAlertes_2.Checked = (lireini("BCB", "DesactiverAlertesSurContreIndications", "0") = "1")
        _CheckAlertes_3.Checked = (lireini("BCB", "DesactiverAlertesSurSurdosage", "0") = "1")
        _CheckAlertes_4.Checked = (lireini("BCB", "DesactiverAlertesSurIPC", "0") = "1")
        ' A stored value matching none of the three enum members leaves all three label options as
        ' they are.
        Select Case Val(lireini("BCB", "affichagelibelle", "-1"))
            Case S_BCB.eoptionlibelle.bcb
                LBLCOMMEBCB.Checked = True
            Case S_BCB.eoptionlibelle.commevidal
                LBLCOMMEVIDAL.Checked = True
            Case S_BCB.eoptionlibelle.produitseul
                LBLPRODUITSEUL.Checked = True
        End Select
    End Sub
End Class
