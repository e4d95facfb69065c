' Refreshes the form's DMP status display and reacts when the background document search finishes.
' rafraichirStatutDMP reads the patient's DMP and authorization status, then sets the DMP button
' image, the VSM icons and the main-menu items. When access is granted and no documents are loaded
' yet, it can also start a search for recent documents. Both handlers are attached to the search's
' exit event: one colors the VSM-in icon when a newer synthesis document exists, and the other
' shows how many documents are newer than the patient's last update date. autorisationEnvoiDMP
' persists between calls and decides which send items stay enabled once access is lost.
Imports System.Data.OleDb
Imports DMPLibrary
Imports DMPLibrary.ServicesDMP
Imports DMPLibrary.ServicesDMP.XDSDocumentBaseService
Imports DMPLibrary.Tools
Imports System.Xml
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports NAudio.Wave

Imports System.Runtime.InteropServices
Imports Microsoft.Web.WebView2.WinForms
Imports IxraNix.DMP

Partial Friend Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only when the DMP is active and authorized, and never cleared in this class, so an
    ''' earlier granted access still shapes later refreshes.
    ''' </summary>
    Public autorisationEnvoiDMP As Boolean

    Sub rafraichirStatutDMP()
        ' Removing before adding keeps each handler registered once, however many times the status
        ' is refreshed.
        RemoveHandler DMP.RechercheDocumentsDMP.rechercherDMPThread_exit, AddressOf dmp_thread_documents_trouves
        AddHandler DMP.RechercheDocumentsDMP.rechercherDMPThread_exit, AddressOf dmp_thread_documents_trouves
        RemoveHandler DMP.RechercheDocumentsDMP.rechercherDMPThread_exit, AddressOf dmp_thread_nbrs_documents_trouves
        AddHandler DMP.RechercheDocumentsDMP.rechercherDMPThread_exit, AddressOf dmp_thread_nbrs_documents_trouves
        If DMP.dmpInterface.statutDMP.statutDMP = ServicesDMP.tStatutDMP.Active And DMP.dmpInterface.statutDMP.statutAutorisation = ServicesDMP.tStatutAutorisation.actif Then
            ' A search starts only while no documents are loaded, so repeated refreshes don't
            ' re-query; recupDocDMP defaults to 1, meaning enabled.
            If DMP.RechercheDocumentsDMP.listeDocs.Count = 0 Then
                If DeclareCS32.GetPrivateProfileInt("DMP", "recupDocDMP", 1, structures_publiques_generales.Filenameini) = 1 Then
                    ' Messages are muted for the automatic search, which turns them back on when it
                    ' ends.
                    DMP.dmp.afficherMessagesDMP = False
                    Call rechercherDerniersDocumentsDMP()
                End If
            End If
            PictureBox_DMP.Image = My.Resources.BoutonDMP_PSautorise20x20
            PictureBox_VSMIn.Visible = True
            PictureBox_VSMOut.Visible = True
            MDIForm1.mdiform_instance.SynchroniserLesVaccinsToolStripMenuItem.Enabled = True
            MDIForm1.mdiform_instance.VersDMPPatientToolStripMenuItem.Enabled = True
            MDIForm1.mdiform_instance.RécupérerSurLeDMPToolStripMenuItem.Enabled = True

            autorisationEnvoiDMP = True
        Else
            ' A status matching none of these branches leaves the current image unchanged.
            If DMP.dmpInterface.statutDMP.statutDMP = ServicesDMP.tStatutDMP.Ferme Then
                PictureBox_DMP.Image = My.Resources.BoutonDMP_nonCree20x20
            ElseIf DMP.dmpInterface.statutDMP.statutDMP = ServicesDMP.tStatutDMP.Masque Then
                PictureBox_DMP.Image = My.Resources.BoutonDMP_ferme_20x20
            ElseIf DMP.dmpInterface.statutDMP.statutDMP <> ServicesDMP.tStatutDMP.Actif Then
                PictureBox_DMP.Image = My.Resources.BoutonDMP_PSnonAutorise20x20
            End If
            PictureBox_Hourglass_DMP.Visible = False
            PictureBox_VSMIn.Visible = False
            PictureBox_VSMOut.Visible = False

            ' With earlier access and envoiDMPSansAutorisation (default 1), both send items stay
            ' enabled. Otherwise vaccine sync is disabled, and sending stays available only for an
            ' active DMP whose authorization is not restreindre.
            If autorisationEnvoiDMP Then
                If DeclareCS32.GetPrivateProfileInt("DMP", "envoiDMPSansAutorisation", 1, structures_publiques_generales.Filenameini) = 1 Then
                    MDIForm1.mdiform_instance.SynchroniserLesVaccinsToolStripMenuItem.Enabled = True
                    MDIForm1.mdiform_instance.VersDMPPatientToolStripMenuItem.Enabled = True
                Else
                    MDIForm1.mdiform_instance.SynchroniserLesVaccinsToolStripMenuItem.Enabled = False
                    If DMP.dmpInterface.statutDMP.statutDMP = ServicesDMP.tStatutDMP.Active And Not DMP.dmpInterface.statutDMP.statutAutorisation = ServicesDMP.tStatutAutorisation.restreindre Then
                        MDIForm1.mdiform_instance.VersDMPPatientToolStripMenuItem.Enabled = True
                    Else
                        MDIForm1.mdiform_instance.VersDMPPatientToolStripMenuItem.Enabled = False
                    End If

                End If
            Else
                MDIForm1.mdiform_instance.SynchroniserLesVaccinsToolStripMenuItem.Enabled = False
                MDIForm1.mdiform_instance.VersDMPPatientToolStripMenuItem.Enabled = False
            End If
            ' Retrieval is disabled in every branch without current access.
            MDIForm1.mdiform_instance.RécupérerSurLeDMPToolStripMenuItem.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Compares SYNTH documents with dateMAJ_VSM by whole days. With dateMAJ_VSM on 10 March, a
    ''' document created on 10 March gives 0 and is skipped, while one created on 11 March gives 1,
    ''' stops the loop and turns the icon red. A missing or non-date dateMAJ_VSM makes any SYNTH
    ''' document count as new.
    ''' </summary>
    Sub dmp_thread_documents_trouves()
        Dim ret As Boolean = False
        For Each doc As tDocumentInfos In DMP.RechercheDocumentsDMP.listeDocs
            If doc.codeTypeDeDocument = "SYNTH" Then
                Dim rs As DAO.Recordset = Teleservices.structures_publiques_generalesVB.teleservices_dossier_patient.getRecordsetPatient(Declaration.identgene)

                If rs.Fields("dateMAJ_VSM") IsNot Nothing AndAlso IsDate(rs.Fields("dateMAJ_VSM").Value) AndAlso DateDiff(DateInterval.Day, rs.Fields("dateMAJ_VSM").Value, doc.dateCreation) <= 0 Then
                    rs.Close()
                    Continue For
                End If
                rs.Close()
                ret = True
                Exit For
            End If
        Next
        If ret Then
            PictureBox_VSMIn.BackColor = Color.Red
        Else
            PictureBox_VSMIn.BackColor = Color.White
        End If
    End Sub

    Sub dmp_thread_nbrs_documents_trouves()
        ' A value of 0 skips the count entirely, leaving the label and hourglass as they were.
        If DeclareCS32.GetPrivateProfileInt("DMP", "AfficherNombreNewDocDMP", 1, structures_publiques_generales.Filenameini) = 0 Then
            Exit Sub
        End If

        Const max_size As Integer = 65536
        Dim L As Integer
        Dim ch As String

        Dim dateCreatDoc As DateTime
        Dim nbNewDoc As Int16

        ' The buffer is pre-filled to max_size, and the call returns the number of characters
        ' copied, which Left then keeps; the default is "Tous".
        ch = Space(max_size)
        L = DeclareCS32.GetPrivateProfileString("DMP", "listDmpType", "Tous", ch, max_size, structures_publiques_generales.Filenameini)
        ch = Strings.Left(ch, L)
        If structures_publiques_generales.typesDoc Is Nothing Then
            structures_publiques_generales.typesDoc = DMPLibrary.Tools.Tables.chargerTable("JDV_J66-TypeCode-DMP.xml")
        End If

        Dim rs As DAO.Recordset = Teleservices.structures_publiques_generalesVB.teleservices_dossier_patient.getRecordsetPatient(Declaration.identgene)
        Dim ret_bool As Boolean = False

        ' A missing or non-date datemajgene is treated as a first visit: now is stored as the
        ' update date, and every loaded document counts as new without type filtering.
        If rs.Fields("datemajgene") Is Nothing Then
            ret_bool = True
        Else
            If Not IsDate(rs.Fields("datemajgene").Value) Then
                ret_bool = True
            End If
        End If

        If ret_bool Then

            dateCreatDoc = Now
            rs.Edit()
            rs.Fields("Datemajgene").Value = Now.ToString("dd/MM/yyyy HH:mm:ss")
            rs.Update()
            nbNewDoc = DMP.RechercheDocumentsDMP.listeDocs.Count
        Else
            Dim datemajgene As String = rs.Fields("datemajgene").Value
            ' DateValue keeps only the date, so the comparison below counts whole days.
            dateCreatDoc = DateValue(datemajgene)
            Dim dateFin As Date

            For Each doc As tDocumentInfos In DMP.RechercheDocumentsDMP.listeDocs
                dateFin = doc.dateCreation
                ' With datemajgene on 10 March, a document from 11 March gives 1 and is counted if
                ' its type passes, while one from 10 March gives 0.
                If DateDiff(DateInterval.Day, dateCreatDoc, dateFin, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0 Then
                    ' A document counts when its type code is absent from the ini list, or when
                    ' the list is "Tous".
                    If ch.IndexOf(doc.codeTypeDeDocument) < 0 Or ch = "Tous" Then
                        nbNewDoc = nbNewDoc + 1
                    End If
                End If
            Next
        End If

        Try
            If nbNewDoc > 0 Then
                Dim ch_new_doc As String = nbNewDoc
                ' Label changes go through Invoke, so they run on the label's UI thread. Any
                ' exception is swallowed, and the recordset is still closed afterwards.
                New_doc_DMP.Invoke(Sub() New_doc_DMP.Text = ch_new_doc)

            Else
                New_doc_DMP.Invoke(Sub() New_doc_DMP.Text = "0")
            End If
            New_doc_DMP.Invoke(Sub() PictureBox_Hourglass_DMP.Visible = False)
        Catch ex As Exception

        End Try

        rs.Close()

    End Sub

End Class
