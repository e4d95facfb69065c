Partial Class Formparamfliens

    ' A setting was changed, chosen or left after editing: it is marked for saving.
    Private Sub parametre_modifie(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CheckAlertes_0.CheckStateChanged, _CheckAlertes_1.CheckStateChanged, _CheckAlertes_2.CheckStateChanged, _CheckAlertes_3.CheckStateChanged, _
            _CheckAlertes_4.CheckStateChanged, CheckBoitage.CheckedChanged, CheckBoxCommentaire.CheckStateChanged, CheckBoxMaxPrise.CheckStateChanged, _
            CheckBoxModePrise.CheckStateChanged, CheckBox_init.CheckedChanged, CheckPrixBCB.CheckedChanged, CheckPrixBCB_U.CheckedChanged, CheckSAM.CheckedChanged, _
            Check_epres_envoyer.CheckedChanged, Check_epres_traces.CheckedChanged, Check_eprescription.Click, Checkdcispe.CheckedChanged, _
            ComboBox_temps_init.SelectedIndexChanged, ComboBox_temps_init.TextChanged, LBLCOMMEBCB.CheckedChanged, LBLCOMMEVIDAL.CheckedChanged, _
            LBLPRODUITSEUL.CheckedChanged, TextPathBCB.TextChanged, Text_def.TextChanged, Text_def2.Leave, Text_def2.TextChanged, Text_def3.Leave, _
            Text_def3.TextChanged, Text_dest.TextChanged, Text_dest2.TextChanged, Textbanque.TextChanged, Textchemin.TextChanged, Textcptamo.TextChanged, _
            Textcptmut.TextChanged, Textcptrecette.TextChanged, Textrecette.TextChanged, Textsuf.TextChanged, _CheckAlertes_0.CheckedChanged, _
            _CheckAlertes_1.CheckedChanged, _CheckAlertes_2.CheckedChanged, _CheckAlertes_3.CheckedChanged, _CheckAlertes_4.CheckedChanged, _OptionComp_0.Click, _
            _OptionComp_1.Click, ref_compteur.Leave, ref_sufixe.Leave, ref_sufixe.TextChanged, tbSAM.TextChanged, text_exesave.Leave, text_exesave.TextChanged, _
            text_exesave2.TextChanged
        ' Enabling is one-way here: the handler only sets both buttons to True, so they stay
        ' enabled even if the user restores the original value. TextChanged handlers fire on every
        ' keystroke, and CheckStateChanged and CheckedChanged are both wired for the alert boxes,
        ' so one edit can run this several times without harm.
        cmdApply.Enabled = True
        ' OK is enabled in step with Apply, so both become available after the same edit.
        cmdOK.Enabled = True
    End Sub

End Class

Partial Class Formparamfliens

    ' The bank file typed: Apply becomes available.
    Private Sub Textbanque_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Textbanque.KeyUp
        ' KeyUp also fires for keys that leave the text unchanged, such as arrows or Shift, so the
        ' buttons can become enabled without a real edit; Textbanque.TextChanged already reaches
        ' parametre_modifie.
        cmdApply.Enabled = True
        cmdOK.Enabled = True
    End Sub
End Class
