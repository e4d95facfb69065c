' Members of S_RechercheDictionnaire that its code calls: the search by page, the search zone,
' the delayed search of PTimer and the saving of the patient's entries.
Partial Friend Class S_RechercheDictionnaire
    Inherits System.Windows.Forms.Form

    ''' <summary>Tag of the search page shown: 0 BCB, 1 Vidal, 2 dictionary, 3 patient, 4 prescriptions.</summary>
    Private Function PageRecherche() As Integer
        If SSTabRech.SelectedIndex < 0 Then Return -1
        Return CInt(SSTabRech.TabPages.Item(SSTabRech.SelectedIndex).Tag)
    End Function

    ''' <summary>Fills ListeRecherche from the source of the page shown.</summary>
    Private Sub AfficherResultatRecherche()
        Select Case PageRecherche()
            Case 2
                If Len(Trim(tbRech.Text)) = 0 Or Len(Trim(tbRech.Text)) >= MinLettreRechercheDictionnaire Then AfficherResultatRecherche_Dictionnaire()
            Case 3
                AfficherResultatRecherche_Patient()
            Case 4
                AfficherResultatRecherche_Ordonnance()
            Case Else
                ' The BCB and Vidal pages list nothing while those databases are not linked.
                ListeRecherche.Items.Clear()
        End Select
        PositionnerListeRecherche()
    End Sub

    ''' <summary>The search text and dictionary choice are used on the searching pages only.</summary>
    Private Sub AfficherZonesRecherche()
        Dim page As Integer = PageRecherche()
        tbRech.Enabled = page <= 2
        lblRech.Enabled = page <= 2
        cmbDico.Enabled = page = 2
    End Sub

    ''' <summary>Selects the first result so Enter or a double click takes it.</summary>
    Private Sub PositionnerListeRecherche()
        If ListeRecherche.Items.Count > 0 And ListeRecherche.SelectedItems.Count = 0 Then
            ListeRecherche.Items(0).Selected = True
            ListeRecherche.Items(0).Focused = True
        End If
    End Sub

    ''' <summary>Search after the pause that tbRech_KeyUp starts.</summary>
    Private Sub PTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PTimer.Tick
        PTimer.Enabled = False
        AfficherResultatRecherche()
    End Sub

    Private Sub EnregistrerDonneesPatient()
        EcrireDonneesPatient(db, IdPatient, IdCategorie, m_Donnees)
    End Sub

    ''' <summary>
    ''' Writes the entries to S_DonneePatient for the patient and category: new ones are added,
    ''' kept ones take their new order, deleted ones are marked Supprime. Also used by
    ''' RechercheBaseMed.
    ''' </summary>
    Friend Shared Sub EcrireDonneesPatient(ByVal db As DAO.Database, ByVal IdPatient As Integer, ByVal IdCategorie As Integer, ByRef donnees() As S_General.T_DonneeStruct)
        Dim c As Integer
        Dim qdf As DAO.QueryDef
        Dim rs As DAO.Recordset
        Dim newId As Integer

        If donnees Is Nothing Then Exit Sub
        For c = 1 To UBound(donnees)
            With donnees(c)
                If .IdDonnee > 0 Then
                    qdf = db.CreateQueryDef("", "PARAMETERS pId Long; select * from S_DonneePatient where id = pId")
                    qdf.Parameters("pId").Value = .IdDonnee
                    rs = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
                    If Not rs.EOF Then
                        rs.Edit()
                        rs.Fields("numero").Value = c
                        rs.Fields("Supprime").Value = .Supprime
                        rs.Update()
                    End If
                    rs.Close()
                ElseIf Not .Supprime Then
                    rs = db.OpenRecordset("select * from S_DonneePatient order by id", DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
                    newId = 1
                    If Not rs.EOF Then
                        rs.MoveLast()
                        newId = CInt(rs.Fields("id").Value) + 1
                    End If
                    rs.AddNew()
                    rs.Fields("id").Value = newId
                    rs.Fields("IdPatient").Value = IdPatient
                    rs.Fields("IdCategorie").Value = IdCategorie
                    rs.Fields("iddictionnaire").Value = .IdDico
                    rs.Fields("numero").Value = c
                    rs.Fields("Supprime").Value = False
                    rs.Update()
                    rs.Close()
                    .IdDonnee = newId
                End If
            End With
        Next
    End Sub

End Class
