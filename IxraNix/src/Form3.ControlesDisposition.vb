' Declares Form3's Windows Forms controls as WithEvents fields, so that Handles clauses anywhere
' in the partial class can attach to them. It also holds one mouse handler. Assigning a control to
' one of these fields is what hooks its handlers up, so each field must be set before that
' control's events are expected.
Partial Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles ties this to Command3D1's MouseDown, so it runs on every mouse-button press over
    ''' that control. The body is empty, so the press causes nothing here beyond the control's own
    ''' behavior.
    ''' </summary>
    Private Sub Command3D1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Command3D1.MouseDown
    End Sub

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control detaches the handlers from the
    ''' old one and attaches them to the new one. Setting a field to Nothing leaves its handlers
    ''' unattached.
    ''' </summary>
    Friend WithEvents _BtChrono_2 As System.Windows.Forms.Button
    Friend WithEvents Panel3D4 As System.Windows.Forms.Button
    Friend WithEvents Panel3D1 As System.Windows.Forms.Button
    Friend WithEvents Panel3D3 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip_objet As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Pante_0 As System.Windows.Forms.Button
    Friend WithEvents _Pante_1 As System.Windows.Forms.Button
    Friend WithEvents _Pante_2 As System.Windows.Forms.Button
    Friend WithEvents _Pante_3 As System.Windows.Forms.Button
    Friend WithEvents _Pante_4 As System.Windows.Forms.Button
    Friend WithEvents _Pante_5 As System.Windows.Forms.Button
    Friend WithEvents _Pante_6 As System.Windows.Forms.Button
    ''' <summary>
    ''' Public rather than Friend, so code outside the assembly can reach this combo box directly.
    ''' </summary>
    Public WithEvents _Comboante_0 As System.Windows.Forms.ComboBox
    Friend WithEvents SSLabel_nbrC As System.Windows.Forms.Label
    ''' <summary>
    ''' The unqualified TableLayoutPanel and Panel resolve through an imported System.Windows.Forms
    ''' namespace, so they are the same types as the fully qualified declarations.
    ''' </summary>
    Friend WithEvents TLP0 As TableLayoutPanel
    Friend WithEvents Line2 As Panel
    Friend WithEvents Line1 As Panel
    Friend WithEvents TLP1 As TableLayoutPanel
    Friend WithEvents TLP3 As TableLayoutPanel
    Friend WithEvents TLP3_1 As TableLayoutPanel
    Friend WithEvents TLP3_2 As TableLayoutPanel
    Friend WithEvents TLP3_3 As TableLayoutPanel
    Friend WithEvents P4 As Panel
    Friend WithEvents Panel3D7 As Button
    Friend WithEvents TLP2 As TableLayoutPanel
    Friend WithEvents TLP2_1 As TableLayoutPanel
    Friend WithEvents TLP2_2 As TableLayoutPanel
    Friend WithEvents TLP2_2_1 As TableLayoutPanel
    Friend WithEvents TLP2_2_1_1 As TableLayoutPanel
    Friend WithEvents TLP2_2_1_2 As TableLayoutPanel
    Friend WithEvents TLP_Ante As TableLayoutPanel
    Friend WithEvents Bt_flash As System.Windows.Forms.Button
    Friend WithEvents Bt_ante As System.Windows.Forms.Button
    Friend WithEvents Bt_physio As System.Windows.Forms.Button
    Friend WithEvents Bt_consult As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents panel_liste As System.Windows.Forms.Panel
    ''' <summary>
    ''' These editing buttons are Public like _Comboante_0. Outside code that replaces one also
    ''' moves its Handles wiring to the new control.
    ''' </summary>
    Public WithEvents Button_zoomP As System.Windows.Forms.Button
    Public WithEvents Button_zoomM As System.Windows.Forms.Button
    Public WithEvents Button_refaire As System.Windows.Forms.Button
    Public WithEvents Button_defaire As System.Windows.Forms.Button
    Public WithEvents Button_italique As System.Windows.Forms.Button
    Public WithEvents Button_souligne As System.Windows.Forms.Button
    Public WithEvents Button_gras As System.Windows.Forms.Button
    Public WithEvents Button_aligne_d As System.Windows.Forms.Button
    Public WithEvents Button_centre As System.Windows.Forms.Button
    Public WithEvents Button_police As System.Windows.Forms.Button
    Public WithEvents Button_aligne_g As System.Windows.Forms.Button
    Public WithEvents Button_couleur As System.Windows.Forms.Button
End Class
