Imports System.Text.Json

Public Class AjoutcontenuSynapse

    ''' <summary>
    ''' Callers must set these fields before the form loads. Load reads them once, and later changes
    ''' do not refresh the display.
    ''' </summary>
    Public retranscription As String
    Public resumeTexte As String
    Public extractTexte As String
    Public generate As String

    Public dictionaryExtract As New Dictionary(Of String, String)
    Public dictionaryResume As New Dictionary(Of String, String)

    Private Sub AjoutcontenuSynapse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This is set outside the Try, so the transcription still shows when the JSON below fails
        ' to parse.
        RichTextBox1.Text = retranscription

        ' Any exception, including one from a null or malformed string, silently stops loading at
        ' that point. Everything after it, such as the grids, stays empty.
        Try
            ' The variable is declared As Object, so the member access below is late-bound and
            ' resolved at run time.
            Dim contenuJson As Object = JsonDocument.Parse(generate)

            Dim DocumentContent = contenuJson.RootElement.GetProperty("document_content").GetString()

            RichTextBox2.Text = DocumentContent

            ' Charger les données de la chaîne JSON 1 (Titre / Contenu)
            Dim titleContentDoc As Object = JsonDocument.Parse(resumeTexte)

            DataGridView1.Columns.Clear()
            DataGridView1.AutoGenerateColumns = False

            ' Ajouter des colonnes au DataGridView
            DataGridView1.Columns.Add("Titre", "Titre")
            DataGridView1.Columns.Add("Contenu", "Contenu")

            ' Ajouter une colonne 'Action' avec un bouton pour chaque ligne
            Dim buttonColumn As New DataGridViewButtonColumn
            buttonColumn.HeaderText = "Action"
            buttonColumn.Text = "Ajouter"
            buttonColumn.UseColumnTextForButtonValue = True ' Cela permet d'afficher le texte sur le bouton
            DataGridView1.Columns.Add(buttonColumn)

            ' Itérer sur les objets et les ajouter au DataGridView
            For Each item In titleContentDoc.RootElement.EnumerateObject()
                ' Récupérer le titre de chaque objet
                Dim title As String = item.Value.GetProperty("title").GetString()

                ' Récupérer et concaténer tous les contenus sous forme de texte
                Dim contentList As New List(Of String)()
                ' resumeTexte must be a root object whose values each hold a "title" string and a
                ' "content" array of strings. For example, content ["Toux", "fièvre"] gives the
                ' cell "Toux fièvre".
                For Each contentItem As JsonElement In item.Value.GetProperty("content").EnumerateArray()
                    contentList.Add(contentItem.GetString())
                Next

                ' Joindre les contenus pour les afficher dans une seule cellule
                Dim combinedContent As String = String.Join(" ", contentList)

                DataGridView1.Rows.Add(title, combinedContent)
            Next


            ' Charger les données de la chaîne JSON 2 (Libellé / Valeur)
            DataGridView2.Columns.Clear()
            DataGridView2.AutoGenerateColumns = False


            DataGridView2.Columns.Add("Libelle", "Libellé")
            DataGridView2.Columns.Add("Valeur", "Valeur")


            Dim buttonColumn2 As New DataGridViewButtonColumn
            buttonColumn2.HeaderText = "Action"
            buttonColumn2.Text = "Ajouter"
            buttonColumn2.UseColumnTextForButtonValue = True
            DataGridView2.Columns.Add(buttonColumn2)


            Dim libelleValeurDoc As Object = JsonDocument.Parse(extractTexte)

            For Each prop In libelleValeurDoc.RootElement.EnumerateObject()

                Dim valeurString As String
                Dim valeur As String
                Dim valueElement As Object

                ' For {"poids": {"value": 70, "unit": "kg"}} the row is "poids (kg)" and "70".
                ' Without "unit" the label is "poids ()". A scalar or array value is shown as its
                ' raw JSON text.
                If prop.Value.ValueKind = JsonValueKind.Object AndAlso prop.Value.TryGetProperty("value", valueElement) Then

                    ' Si c'est un objet, extraire la clé "value" et "unit" s'il existe
                    Dim unitElement As JsonElement
                    Dim unit As String = If(prop.Value.TryGetProperty("unit", unitElement), unitElement.GetString(), "")
                    valeurString = $"{prop.Name} ({unit})"
                    valeur = prop.Value.GetProperty("value").ToString()
                Else

                    valeurString = prop.Name
                    valeur = prop.Value.ToString()
                End If


                ' Ajouter les valeurs dans le DataGridView
                DataGridView2.Rows.Add(valeurString, valeur)
            Next

        Catch ex As Exception
        End Try

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Index 2 is the button column only because Titre and Contenu are added before it.
        ' Reordering the columns breaks this check. A negative RowIndex means the header was
        ' clicked.
        If (e.RowIndex >= 0 AndAlso e.ColumnIndex = 2 AndAlso Not DataGridView1.Rows(e.RowIndex).IsNewRow) Then ' Check the button column index
            ' Retrieve the value from the selected row and a specific column
            Dim AdditionalValue As Object = DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString()

            ' Selection is keyed by the title. Clicking a selected row again unselects it, and
            ' rows that share a title share one entry.
            If (dictionaryResume.ContainsKey(AdditionalValue)) Then

                DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White

                dictionaryResume.Remove(AdditionalValue)

                Return
            End If

            ' Retrieve the value from the selected row and a specific column
            Dim AdditionalValue1 As Object = DataGridView1.Rows(e.RowIndex).Cells(1).Value.ToString()


            DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Green

            dictionaryResume.Add(AdditionalValue, AdditionalValue1)


        End If
    End Sub

    Private Sub DataGridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If (e.RowIndex >= 0 AndAlso e.ColumnIndex = 2 AndAlso Not DataGridView2.Rows(e.RowIndex).IsNewRow) Then ' Check the button column index
            ' Retrieve the value from the selected row and a specific column
            Dim AdditionalValue As Object = DataGridView2.Rows(e.RowIndex).Cells(0).Value.ToString()

            If (dictionaryExtract.ContainsKey(AdditionalValue)) Then

                DataGridView2.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White

                dictionaryExtract.Remove(AdditionalValue)

                Return
            End If

            ' Retrieve the value from the selected row and a specific column
            Dim AdditionalValue1 As Object = DataGridView2.Rows(e.RowIndex).Cells(1).Value.ToString()


            DataGridView2.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Green

            dictionaryExtract.Add(AdditionalValue, AdditionalValue1)


        End If
    End Sub

    Private Sub Button1_Click() Handles btAddRetranscription.Click
        ' The text includes any edits the user made in the box.
        RaiseEvent TexteAjoute(RichTextBox1.Text)
    End Sub

    Private Sub btAddResumeRedige_Click() Handles btAddResumeRedige.Click
        RaiseEvent TexteAjoute(RichTextBox2.Text)
    End Sub

    Public Event TexteAjoute(ByVal valeur As String)

    Private Sub btAddResume_Click() Handles btAddResume.Click

        Dim concatenatedString As String = ""

        ' Each selected item adds one "title: content" line. With nothing selected, the event
        ' carries an empty string.
        For Each pair In dictionaryResume
            concatenatedString += $"{pair.Key}: {pair.Value}" + Environment.NewLine
        Next

        RaiseEvent TexteAjoute(concatenatedString)
    End Sub

    Private Sub btAddDossierPatient_Click() Handles btAddDossierPatient.Click

        For Each pair In dictionaryExtract

            Select Case pair.Key
                Case "address"

                Case "height"

                Case "weight"

                Case "profession"

                Case Else

            End Select

        Next

    End Sub

End Class
