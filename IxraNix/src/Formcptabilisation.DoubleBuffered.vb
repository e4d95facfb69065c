' Cuts repaint flicker on this form by switching on double buffering for the form itself and for
' its layout panels and list views, and gives a reset routine for the entry fields.
' sub_DoubleBuffered reaches the DoubleBuffered property through reflection, because that property
' is protected on Control and can't be set from outside the control. Each block repeats the same
' three steps for one control. RAZ_function empties the three text boxes, then hands over to
' sub_annuler.
Partial Friend Class Formcptabilisation
    Inherits System.Windows.Forms.Form

    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Text9 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' listccam and Grid1 are ListView controls that get double buffering below, since list views
    ''' redraw many rows and flicker most when refilled.
    ''' </summary>
    Public WithEvents listccam As System.Windows.Forms.ListView
    Public WithEvents Grid1 As System.Windows.Forms.ListView
    Public WithEvents Text_ENC As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label

    ''' <summary>
    ''' Must run only once every named control exists. GetType on a control variable that is still
    ''' Nothing throws a NullReferenceException before any property is set.
    ''' </summary>
    Private Sub sub_DoubleBuffered()
        '####################################################################################
        '##################### Réduire le scintillement #####################################
        Dim myIFormProperty As System.Type = Me.GetType
        ' BindingFlags.Instance Or NonPublic lets GetProperty find the protected DoubleBuffered,
        ' which Control declares and every form and control inherits. If the lookup returned
        ' Nothing, the SetValue call on the next line would throw.
        Dim _gridPropertyInfo As System.Reflection.PropertyInfo = myIFormProperty.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        ' The third argument is Nothing because DoubleBuffered takes no index. Setting True makes
        ' the form paint into an off-screen buffer first, then show the finished image in one
        ' step.
        _gridPropertyInfo.SetValue(Me, True, Nothing)
        '-----------------------------------------------------------------------------------

        Dim myIFormProperty1 As System.Type = TLP0.GetType
        ' The same lookup runs again on the panel's own runtime type. The PropertyInfo found for
        ' the form is not reused, so each block stands alone.
        Dim _gridPropertyInfo1 As System.Reflection.PropertyInfo = myIFormProperty1.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        _gridPropertyInfo1.SetValue(TLP0, True, Nothing)
        '-----------------------------------------------------------------------------------


        Dim myIFormProperty2 As System.Type = TableLayoutPanel1_1.GetType
        Dim _gridPropertyInfo2 As System.Reflection.PropertyInfo = myIFormProperty2.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        _gridPropertyInfo2.SetValue(TableLayoutPanel1_1, True, Nothing)
        '--------------------------------------------------------------------------------

        Dim myIFormProperty2_0 As System.Type = TLP0.GetType
        Dim _gridPropertyInfo2_0 As System.Reflection.PropertyInfo = myIFormProperty2_0.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        _gridPropertyInfo2_0.SetValue(TLP0, True, Nothing)

        '---------------------------------------------------------------------------------

        Dim myIFormProperty3 As System.Type = listccam.GetType
        ' A double-buffered ListView shows its items in one pass when they are added or scrolled,
        ' which avoids the blink of row-by-row painting.
        Dim _gridPropertyInfo3 As System.Reflection.PropertyInfo = myIFormProperty3.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        _gridPropertyInfo3.SetValue(listccam, True, Nothing)

        ''--------------------------------------------------------------------------------------

        Dim myIFormProperty33 As System.Type = Grid1.GetType
        Dim _gridPropertyInfo33 As System.Reflection.PropertyInfo = myIFormProperty33.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        _gridPropertyInfo33.SetValue(Grid1, True, Nothing)


        '*************************************************************
        ''--------------------------------------------------------------------------------------

        Dim myIFormProperty4 As System.Type = TableLayoutPanel2.GetType
        ' The remaining TableLayoutPanel blocks follow the same pattern. Nested panels each need
        ' their own flag, because one control's buffering does not extend to its children.
        Dim _gridPropertyInfo4 As System.Reflection.PropertyInfo = myIFormProperty4.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        _gridPropertyInfo4.SetValue(TableLayoutPanel2, True, Nothing)
        ''--------------------------------------------------------------------------------------

        Dim myIFormProperty5 As System.Type = TableLayoutPanel3.GetType
        Dim _gridPropertyInfo5 As System.Reflection.PropertyInfo = myIFormProperty5.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        _gridPropertyInfo5.SetValue(TableLayoutPanel3, True, Nothing)
        ''--------------------------------------------------------------------------------------

        Dim myIFormProperty6 As System.Type = TableLayoutPanel3_1.GetType
        Dim _gridPropertyInfo6 As System.Reflection.PropertyInfo = myIFormProperty6.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        _gridPropertyInfo6.SetValue(TableLayoutPanel3_1, True, Nothing)
        ''--------------------------------------------------------------------------------------

        Dim myIFormProperty7 As System.Type = TableLayoutPanel3_2.GetType
        Dim _gridPropertyInfo7 As System.Reflection.PropertyInfo = myIFormProperty7.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        _gridPropertyInfo7.SetValue(TableLayoutPanel3_2, True, Nothing)
        ''--------------------------------------------------------------------------------------

        Dim myIFormProperty8 As System.Type = TableLayoutPanel3_3.GetType
        Dim _gridPropertyInfo8 As System.Reflection.PropertyInfo = myIFormProperty8.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        _gridPropertyInfo8.SetValue(TableLayoutPanel3_3, True, Nothing)
        ''--------------------------------------------------------------------------------------

        Dim myIFormProperty9 As System.Type = TableLayoutPanel3_4.GetType
        Dim _gridPropertyInfo9 As System.Reflection.PropertyInfo = myIFormProperty9.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        _gridPropertyInfo9.SetValue(TableLayoutPanel3_4, True, Nothing)
        ''--------------------------------------------------------------------------------------

        Dim myIFormProperty10 As System.Type = TableLayoutPanel4.GetType
        Dim _gridPropertyInfo10 As System.Reflection.PropertyInfo = myIFormProperty10.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        _gridPropertyInfo10.SetValue(TableLayoutPanel4, True, Nothing)


    End Sub
    ''' <summary>
    ''' Resets the entry fields, then hands over to sub_annuler.
    ''' </summary>
    Friend Sub RAZ_function()

        Text9.Text = "" ' Le N° ENC
        Text1.Text = "" ' Le réf ALD
        Text3.Text = ""


        ' Runs after the three boxes are emptied, so sub_annuler sees them blank. The False
        ' argument is passed as it stands.
        sub_annuler(False)
    End Sub


End Class
