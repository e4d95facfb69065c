''' <summary>
''' Runs the dmp latest-documents search for the patient identgene on a worker thread, switching the
''' dmp selection to that patient first when it differs, with dmp messages silenced while it runs.
''' </summary>
Module mRessources

    Function getDateDerniereModif() As Date
        Dim dateM As Date
        Return dateM
    End Function
    Sub setDateDerniereModif(derniereModif As Date)

    End Sub


    Public Sub rechercheDerniersDocumentsThread()
        Threading.Thread.Sleep(1000)
        dmp.dmp.afficherMessagesDMP = False
        If dmp.Mobjet.patient <> identgene Then
            If dmp.dmpInterface.selectionnerPatientDMP(identgene, True) = False Then
                ' Messages are switched back on before this early exit as well, so a failed
                ' selection does not leave them off.
                dmp.dmp.afficherMessagesDMP = True
                Exit Sub
            End If
        End If
        dmp.RechercheDocumentsDMP.rechercheDerniersDocumentsThreadDMP()
        dmp.dmp.afficherMessagesDMP = True
    End Sub

End Module
