Partial Friend Class Form3

    ''' <summary>
    ''' Montre une seule des colonnes de TLP2_2 (1 consultations, 2 flash, 3 données
    ''' physiologiques, 4 antécédents, 5 antécédents structurés, 6 documents du DMP) et met son
    ''' titre dans Label1 et ListTab.
    ''' </summary>
    Sub Choix_Column_TLP2_2(ByVal cl As Integer)
        Dim i As Integer
        Dim col As System.Windows.Forms.ColumnStyle

        If enresize = False Then
            Me.BackgroundImage = Nothing
            TLP2_2.Visible = False
        End If

        For Each col In TLP2_2.ColumnStyles
            i = i + 1
            col.SizeType = SizeType.Percent
            If i = cl Then
                col.Width = 100.0
            Else
                col.Width = 0.0
            End If
        Next col

        SSLabel_nbrC.Visible = False

        Select Case cl
            Case 1
                Label1.Text = FlashScreen.ChargerRessource(160)
                SSLabel_nbrC.Visible = True
            Case 2
                Label1.Text = "Résumés de dossier"
            Case 3
                Label1.Text = "Données physiologiques"
            Case 4, 5
                Label1.Text = "Antécedents"
            Case 6
                Label1.Text = "Documents du DMP"
        End Select
        ListTab.Text = Label1.Text

        If enresize = False Then
            TLP2_2.Visible = True
            ResizeWallpaper(Me, Me.Name)
        End If
    End Sub

    ''' <summary>
    ''' Marque le choix de la liste des consultations : 1 les consultations seules (btconsordo),
    ''' 2 les consultations avec les ordonnances (btconscons).
    ''' </summary>
    Sub Choix_Column_TLP2_2_1_1(ByVal cl As Integer)
        If cl = 1 Then
            btconsordo.FlatStyle = FlatStyle.Flat
            btconscons.FlatStyle = FlatStyle.Standard
        Else
            btconsordo.FlatStyle = FlatStyle.Standard
            btconscons.FlatStyle = FlatStyle.Flat
        End If
    End Sub

End Class
