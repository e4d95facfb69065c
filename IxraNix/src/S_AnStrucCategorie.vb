Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Teleservices.UpgradeSupport
''' <summary>
''' Creates or edits one row of the s_Categorie table through DAO, storing its label and which of
''' two kinds (PATHOLOGIE, SUBSTANCE) it may contain as a comma-joined string. The caller sets db,
''' Mode, IdCategorie and the four colours before showing the form. Load fills the controls in edit
''' mode, OK calls save_categorie, and EstModifie tells the caller whether a save ran. In create
''' mode a nonzero IdCategorie names an existing row whose Numero the new row takes, and every row
''' at or above it shifts up by one.
''' </summary>
Friend Class S_AnStrucCategorie
	Inherits System.Windows.Forms.Form
	
	Public db As DAO.Database
	Public Ini As String
	''' <summary>
	''' True means create a new category; False means edit the row named by IdCategorie.
	''' </summary>
	Public Mode As Boolean
	Public S_backcolor As System.Drawing.Color
	Public S_forecolor As System.Drawing.Color
	Public S_backcolorZS As System.Drawing.Color
	Public S_forecolorZS As System.Drawing.Color
	''' <summary>
	''' In edit mode this is the row to edit. In create mode it is the row the new category goes
	''' before, or 0 to append at the end.
	''' </summary>
	Public IdCategorie As Integer
	''' <summary>
	''' Set to True after OK and to False on cancel, so the caller can tell whether to reload.
	''' </summary>
	Public EstModifie As Boolean
	
	'=====================================================================
    Private Sub BtAnnuler_Click()
		EstModifie = False
        Me.Close()
		
	End Sub
	
	Private Sub save_categorie()
		
		Dim QuelSQL As Object
        Dim rc As DAO.Recordset
		Dim Numero As String
		
		If Mode = True Then ' mode création
			
			QuelSQL = "select * from s_Categorie order by s_Categorie.numero asc"
            rc = db.OpenRecordset(QuelSQL, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
			
			Dim NumeroInsert As Integer = 0
			Dim InsertTrouve As Boolean = False
			' Looks up the Numero of the anchor row. If the id is not found, NumeroInsert stays 0
			' and the shift loop below changes nothing.
			If (IdCategorie <> 0) Then
				Dim rp As DAO.Recordset = db.OpenRecordset("select * from s_Categorie where s_Categorie.id = " & IdCategorie, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
				If Not rp.EOF Then
					NumeroInsert = rp.Fields("Numero").Value
					InsertTrouve = True
				End If
				rp.Close()
			End If
			
			' ON INCREMENTE LE NUMERO D'ORDRE
			If (IdCategorie <> 0) And Not rc.EOF Then
				
				Do While Not rc.EOF
                    ' Example: inserting before the row numbered 3 among rows 1 to 5 turns 3, 4
                    ' and 5 into 4, 5 and 6, which leaves 3 free for the new row. Each update
                    ' commits in its own transaction.
                    If NumeroInsert <> 0 AndAlso rc.Fields("Numero").Value >= NumeroInsert Then
                        DAODBEngine_definst.BeginTrans()
                        rc.Edit()
                        rc.Fields("Numero").Value = rc.Fields("Numero").Value + 1
                        rc.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                        DAODBEngine_definst.CommitTrans()
                    End If
                    rc.MoveNext()
				Loop 
			End If
			
			' After the loop rc sits at EOF. MoveLast puts it on the highest Numero because the
			' recordset is sorted ascending, so the append number is that value plus one, or "1"
			' for an empty table.
			If Not (rc.BOF And rc.EOF) Then rc.MoveLast()
			
			If rc.EOF Then
				Numero = "1"
			Else
                Numero = rc.Fields("Numero").Value + 1
            End If
			
			' When the anchor row was found, its old position replaces the append number.
			If InsertTrouve Then Numero = NumeroInsert
			
			' enregistrement de la nouvelle catégorie
            DAODBEngine_definst.BeginTrans()
            rc.AddNew()
			rc.Fields("Libelle").Value = VB.Trim(Text1.Text)
            rc.Fields("modifiable").Value = True
			
			' QuelSQL is reused to build peutcontenir: "PATHOLOGIE", "SUBSTANCE" or
			' "PATHOLOGIE,SUBSTANCE". It is empty if neither box is checked.
			QuelSQL = ""
            If Check1(0).CheckState = System.Windows.Forms.CheckState.Checked Then
                QuelSQL = "PATHOLOGIE"
            End If
			
            If Check1(1).CheckState = System.Windows.Forms.CheckState.Checked Then
                If QuelSQL <> "" Then
                    QuelSQL = QuelSQL & ","
                End If
                QuelSQL = QuelSQL & "SUBSTANCE"
            End If

            rc.Fields("peutcontenir").Value = QuelSQL
            rc.Fields("Numero").Value = Numero
            rc.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            DAODBEngine_definst.CommitTrans()

        Else ' Mode modification

            QuelSQL = "select * from s_Categorie where s_Categorie.id = " & IdCategorie

            rc = db.OpenRecordset(QuelSQL, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

            ' If the row no longer exists nothing is saved, yet btOK_Click still sets EstModifie
            ' to True afterwards.
            If rc.EOF Then rc.Close() : Exit Sub

            DAODBEngine_definst.BeginTrans()
            rc.Edit()
            rc.Fields("Libelle").Value = VB.Trim(Text1.Text)

            QuelSQL = ""
            If Check1(0).CheckState = System.Windows.Forms.CheckState.Checked Then
                QuelSQL = "PATHOLOGIE"
            End If

            If Check1(1).CheckState = System.Windows.Forms.CheckState.Checked Then
                If QuelSQL <> "" Then
                    QuelSQL = QuelSQL & ","
                End If
                QuelSQL = QuelSQL & "SUBSTANCE"
            End If

            rc.Fields("peutcontenir").Value = QuelSQL
            rc.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            DAODBEngine_definst.CommitTrans()
        End If
        rc.Close()
		
	End Sub
	
	Private Sub btAannuler_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btAannuler.Click
		EstModifie = False
        Me.Close()
		
	End Sub
	
	Private Sub btOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btOk.Click
		
		save_categorie()
		EstModifie = True
        Me.Close()
		
	End Sub
	
	
	Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
        Dim index As Short = Check1.GetIndex(eventSender)
        ' Same enabling rule as Text1_TextChanged: a non-empty label and at least one checked
        ' kind.
        If ((Check1(0).CheckState = System.Windows.Forms.CheckState.Checked) Or (Check1(1).CheckState = System.Windows.Forms.CheckState.Checked)) And (Text1.Text <> "") Then
            btOk.Enabled = True
        Else
            btOk.Enabled = False
        End If

    End Sub
	
	Private Sub S_AnStrucCategorie_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Me.Dispose()
	End Sub
	
	Private Sub S_AnStrucCategorie_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Dim QuelSQL As String
        Dim Req As String
		
		
		
		QuelSQL = ""
		Req = ""
		colorform()
		If Mode = True Then 
			
		Else ' mode modification
            QuelSQL = "select * from s_Categorie where s_Categorie.id = " & IdCategorie
            Dim rc As DAO.Recordset = db.OpenRecordset(QuelSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            If rc.EOF Then rc.Close() : Exit Sub
            Text1.Text = rc.Fields("Libelle").Value
            ' A substring test on the comma-joined value written by save_categorie.
            If InStr(rc.Fields("peutcontenir").Value, "PATHOLOGIE") > 0 Then Check1(0).CheckState = System.Windows.Forms.CheckState.Checked
            If InStr(rc.Fields("peutcontenir").Value, "SUBSTANCE") > 0 Then Check1(1).CheckState = System.Windows.Forms.CheckState.Checked
            QuelSQL = "select * from s_DonneePatient where idcategorie= " & IdCategorie
            rc.Close()

            ' If any s_DonneePatient row references this category, both boxes are disabled, so the
            ' allowed kinds cannot be changed while patient data uses it.
            rc = db.OpenRecordset(QuelSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            If rc.EOF Then
            Else
                Check1(0).Enabled = False
                Check1(1).Enabled = False
            End If
            rc.Close()
            ' donne existantes
        End If
		' Setting the boxes above can raise CheckStateChanged and enable OK. This line disables it
		' again, so the user must change the label or a box before saving.
		btOk.Enabled = False
		
	End Sub
	
	''' <summary>
	''' Applies the caller's colours: S_backcolor and S_forecolor go to the form, labels and boxes,
	''' and the ZS pair goes only to the text field.
	''' </summary>
	Private Sub colorform()
        BackColor = S_backcolor   'CouleurDeFond

        ' tous les libelles en bleu

        Check1(0).BackColor = S_backcolor
        Check1(1).BackColor = S_backcolor

        Me.Label_type.ForeColor = S_forecolor
        Me.Label1.ForeColor = S_forecolor

        Check1(0).ForeColor = S_forecolor
        Check1(1).ForeColor = S_forecolor

        'sauf ce champ

        Text1.BackColor = S_backcolorZS
        Text1.ForeColor = S_forecolorZS

    End Sub
	
	
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		
		' OK needs both a non-empty label and at least one kind checked. Whitespace alone counts
		' as text here but is trimmed when saved.
		If ((Check1(0).CheckState = System.Windows.Forms.CheckState.Checked) Or (Check1(1).CheckState = System.Windows.Forms.CheckState.Checked)) And (Text1.Text <> "") Then
			btOk.Enabled = True
		Else
			btOk.Enabled = False
		End If
		
	End Sub
End Class
