' A form that lists the patients held in listePatients, one row each with name, first name, birth
' date, last access, add and update dates and a national identifier. On load it builds the
' columns, sets the start date to midnight three months back and draws whatever the array already
' holds. Button2 asks the DMP service for patients since that date, using the date type chosen by
' cbDate, then redraws. Button1 closes the form. listePatients is public, so a caller can fill it
' before the form is shown.
Option Compare Text
Imports DMPLibrary.PatientsSpecificService
Public Class ListeDerniersPatientsDMP
    Public listePatients() As PatientListData
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Close()
    End Sub

    Private Sub rafraichirListe()
        ListView1.Items.Clear()

            If listePatients IsNot Nothing Then

            For i As Integer = 0 To listePatients.Length - 1
                ' The item's own text stays empty, so the "MT" column shows only the Checked state
                ' set further down; the subitems fill the other columns in the order they were
                ' added at load.
                Dim item As New ListViewItem()
                item.SubItems.Add(listePatients(i).patronymicalName)
                item.SubItems.Add(listePatients(i).firstName)
                ' ParseExact throws a FormatException when the text does not match the pattern
                ' exactly; for example "19800315" parses to the 15th of March 1980, shown as text
                ' in the current culture.
                item.SubItems.Add(DateTime.ParseExact(listePatients(i).dateOfBirth, "yyyyMMdd", Nothing))
                ' Fallback chain: a missing update date takes the add date, and a missing access
                ' date then takes the update date. The three parses below therefore need only
                ' lastAddDate. These assignments also change the stored array entries.
                If listePatients(i).lastUpdateDate Is Nothing Then listePatients(i).lastUpdateDate = listePatients(i).lastAddDate
                If listePatients(i).lastAccessDate Is Nothing Then listePatients(i).lastAccessDate = listePatients(i).lastUpdateDate
                item.SubItems.Add(DateTime.ParseExact(listePatients(i).lastAccessDate, "yyyyMMddHHmmss", Nothing))
                item.SubItems.Add(DateTime.ParseExact(listePatients(i).lastAddDate, "yyyyMMddHHmmss", Nothing))
                item.SubItems.Add(DateTime.ParseExact(listePatients(i).lastUpdateDate, "yyyyMMddHHmmss", Nothing))
                Dim NIRPatient As String = ""
                ' When several identifiers have the matching type, the last one wins; when none
                ' match, the column stays empty.
                For ii As Integer = 0 To listePatients(i).patientIdentifier.Length - 1
                    If listePatients(i).patientIdentifier(ii).nationalIdType = "1.2.250.1.213.1.4.10" Then
                        NIRPatient = listePatients(i).patientIdentifier(ii).nationalId
                    End If
                Next
                item.SubItems.Add(NIRPatient)
                item.Checked = listePatients(i).MT
                ListView1.Items.Add(item)
            Next
        End If
        ListView1.Update()
        Me.Refresh()

    End Sub
    Private Sub ListeDerniersPatientsDMP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListView1.Clear()
        ' Applique à la grille une police Arial de taille 12
        ListView1.Font = New Font("Arial", 12, FontStyle.Regular)

        ListView1.Columns.Add("MT", 20, HorizontalAlignment.Center)
        ListView1.Columns.Add("Nom Patient", 120, HorizontalAlignment.Left)
        ListView1.Columns.Add("Prenom Patient", 120, HorizontalAlignment.Left)
        ListView1.Columns.Add("date de Naissance", 110, HorizontalAlignment.Left)
        ListView1.Columns.Add("Date de Dernier Accès", 180, HorizontalAlignment.Left)
        ListView1.Columns.Add("Date de Dernier Ajout", 180, HorizontalAlignment.Left)
        ListView1.Columns.Add("Date de Dernière MAJ", 180, HorizontalAlignment.Left)
        ListView1.Columns.Add("INS Patient", 120, HorizontalAlignment.Left)
        ListView1.View = View.Details
        ' Three months back, then the time is dropped, so for example 14:35 becomes 00:00 on that
        ' day.
        dateDebut.Value = DateTime.Now.AddMonths(-3)
        dateDebut.Value = New DateTime(dateDebut.Value.Year, dateDebut.Value.Month, dateDebut.Value.Day)

        rafraichirListe()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim service As New DMPLibrary.ServicesDMP.CreationPatient
        dmp.fillStandardFields(service)
        ' The start date is sent as yyyyMMddHHmmss text. A ticked cbDate selects
        ' LAST_AUTO_UPDATE_DATE; otherwise LAST_DOCUMENT_DATE is used. The list is then redrawn
        ' from listePatients as it stands after the call.
        service.getListePatientDocDeposeDepuisDateDate(True, dateDebut.Value.ToString("yyyyMMddHHmmss"), listePatients, IIf(cbDate.Checked, dateTypeEnum.LAST_AUTO_UPDATE_DATE, dateTypeEnum.LAST_DOCUMENT_DATE))

        rafraichirListe()
    End Sub
End Class
