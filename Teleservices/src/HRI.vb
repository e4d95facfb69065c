' Converts a ServiceHR consultation response into display rows for WinForms lists by walking each
' CURMED.ContexteMA entry down through its executions, billed services, delivered items and billed
' acts. HRIdateshospitalisation must run before hriremplirlistview, because it fills the
' module-level hospdatedeb and hospdatefin arrays that encourshospitalisation and
' aafficherhospitalisation read to tag or filter rows by hospital stay. hospind picks the stay
' used when detail mode is on. Because of Option Compare Text, every string equality below, such
' as the nature codes and the "CIP", "LPP" and "DCI" labels, ignores case. Any exception during
' filling is caught and reported through a generic popup, and rows added before the failure stay
' in the list.
Option Compare Text
Imports System.Drawing
Imports structures_publiques_generalesVB

Module HRI

    ''' <summary>
    ''' Index into hospdatedeb and hospdatefin of the stay whose dates bound the rows in detail
    ''' mode; only aafficherhospitalisation reads it. Real stays start at index 1.
    ''' </summary>
    Public hospind As Integer
    ''' <summary>
    ''' Parallel arrays: entry i of each belongs to the same stay. Slot 0 keeps the default DateTime
    ''' left by ReDim and never holds a stay.
    ''' </summary>
    Public hospdatedeb As DateTime()
    Public hospdatefin As DateTime()
    ''' <summary>
    ''' Each method below takes a parameter with this same name, which shadows this field inside it.
    ''' </summary>
    Public donnees_Histo_Response As ServiceHR.type_consulterHRResponse



    Public Sub logsoapmessage(ByVal message As String)
        Dim filename As String

    End Sub
    ''' <summary>
    ''' Rebuilds the stay arrays from the response: every context with a Hospitalisation whose start
    ''' and end both pass IsDate adds one entry to each array. For example, two such contexts leave
    ''' both arrays with length 3, holding the stays at indices 1 and 2. Contexts without a
    ''' Hospitalisation are skipped.
    ''' </summary>
    Sub HRIdateshospitalisation(ByVal donnees_Histo_Response As ServiceHR.type_consulterHRResponse)
        Try


            ' Shrinking to one element discards the stays of any earlier response. Index 0 is a
            ' placeholder, which is why encourshospitalisation loops from 1.
            ReDim hospdatedeb(0)
            ReDim hospdatefin(0)

            For Each m As ServiceHR.CURMEDContexteMA In donnees_Histo_Response.CURMED.ContexteMA



                If m.Hospitalisation Is Nothing Then Continue For
                If IsDate(m.Hospitalisation.Debut) And IsDate(m.Hospitalisation.Fin) Then
                    ' Both arrays grow by one slot together so their lengths stay equal, and the
                    ' new slot is the last index, Count - 1.
                    ReDim Preserve hospdatedeb(hospdatedeb.Count), hospdatefin(hospdatefin.Count)
                    hospdatedeb(hospdatedeb.Count - 1) = m.Hospitalisation.Debut
                    ' hospdatedeb.Count can index hospdatefin because the two lengths are kept
                    ' equal.
                    hospdatefin(hospdatedeb.Count - 1) = m.Hospitalisation.Fin
                End If
            Next
        Catch
            teleservices_librairie.afficherPopUp("erreur HRIdateshospitalisation", PopupErreurType.toutes_erreurs, "")
        End Try
    End Sub

    ''' <summary>
    ''' Appends text lines to list_histo without clearing it. Each context gives one kind of line,
    ''' in this priority: a work stoppage ("AT  ", padded to the width of the other prefixes), then
    ''' a hospitalisation ("HOS"), then its executions. In an execution, billed acts ("ACT") win
    ''' over billed services. A service with details gives one "PRE" line per delivered item.
    ''' Otherwise it gives one "PRE" line from its Nature.
    ''' </summary>
    Sub hriremplirliste(ByVal donnees_Histo_Response As ServiceHR.type_consulterHRResponse, ByVal list_histo As ListBox)
        Dim ligne As String
        Try
            For Each m As ServiceHR.CURMEDContexteMA In donnees_Histo_Response.CURMED.ContexteMA
                If m.ArretDeTravail Is Nothing Then
                    If m.Hospitalisation Is Nothing Then
                        If m.Execution Is Nothing Then Continue For
                        For Each exe As ServiceHR.CURMEDContexteMAExecution In m.Execution

                            If exe Is Nothing Then Continue For
                            If exe.ActeFacture Is Nothing Then
                                If exe.PrestationFacturee Is Nothing Then Continue For
                                For Each pef In exe.PrestationFacturee
                                    If pef.DetailDePrestation Is Nothing Then
                                        If pef.Nature Is Nothing Then Continue For
                                        ' The Nature fields are written in Code, L, Libelle order,
                                        ' while delivered items below use L, Code, Libelle.
                                        ligne = "PRE " & Format$(pef.Date, "dd/MM/yyyy") & " " & pef.Nature.Code & " " & pef.Nature.L & " " & pef.Nature.Libelle
                                        list_histo.Items.Add(ligne)

                                    Else
                                        For Each dpp In pef.DetailDePrestation
                                            If dpp.Delivre Is Nothing Then Continue For
                                            For Each deli In dpp.Delivre
                                                ligne = "PRE " & Format$(pef.Date, "dd/MM/yyyy") & " " & deli.L & " " & deli.Code & " " & deli.Libelle
                                                list_histo.Items.Add(ligne)
                                            Next
                                        Next
                                    End If
                                Next
                            Else
                                For Each ac In exe.ActeFacture
                                    If ac Is Nothing Then Continue For
                                    ligne = "ACT " & Format$(ac.Date, "dd/MM/yyyy") & " " & ac.Acte.Code & " " & ac.Acte.Libelle
                                    list_histo.Items.Add(ligne)
                                Next
                            End If
                        Next
                    Else
                        ligne = "HOS " & Format$(m.Hospitalisation.Debut, "dd/MM/yyyy") & " : " & Format$(m.Hospitalisation.Fin, "dd/MM/yyyy")
                        list_histo.Items.Add(ligne)
                    End If
                Else
                    ligne = "AT  " & Format$(m.ArretDeTravail.Debut, "dd/MM/yyyy") & " : " & Format$(m.ArretDeTravail.Fin, "dd/MM/yyyy")
                    list_histo.Items.Add(ligne)
                End If

            Next
        Catch ex As Exception
            teleservices_librairie.afficherPopUp("Erreur.", PopupErreurType.toutes_erreurs, "")
        End Try

    End Sub

    ''' <summary>
    ''' Gives the exoneration value of a billed service, or an empty string when there is none, so a
    ''' grid cell still gets text.
    ''' </summary>
    Function exopfsipasnull(ByVal entree As ServiceHR.CURMEDContexteMAExecutionPrestationFacturee) As String
        If entree.Exoneration Is Nothing Then
            Return ""
        End If
        Return entree.Exoneration.Value
    End Function

    ''' <summary>
    ''' Same as exopfsipasnull, but for a billed act.
    ''' </summary>
    Function exoafsipasnull(ByVal entree As ServiceHR.CURMEDContexteMAExecutionActeFacture) As String
        If entree.Exoneration Is Nothing Then
            Return ""
        End If
        Return entree.Exoneration.Value
    End Function

    ''' <summary>
    ''' Callers pass the zero-based index of the row just added, so row 0 is CadetBlue, row 1
    ''' AliceBlue, and so on. The colours follow the rows shown, not the entries skipped.
    ''' </summary>
    Function couleurgrille(ByVal ind As Long) As Color
        If ind Mod 2 = 0 Then
            Return Color.CadetBlue
        Else
            Return Color.AliceBlue

        End If
    End Function


    ''' <summary>
    ''' Returns "HOP" when dateacte falls within any stored stay, with both ends inclusive, and
    ''' otherwise an empty string. For a stay from day 1 to day 5, an act on day 5 gives "HOP". With
    ''' no stays the array has one element, the loop does not run, and the result is "".
    ''' HRIdateshospitalisation must have filled the arrays first.
    ''' </summary>
    Function encourshospitalisation(ByVal dateacte As DateTime) As String
        Dim dedans As String
        dedans = ""
        Dim i As Long
        For i = 1 To hospdatedeb.Count - 1
            If dateacte >= hospdatedeb(i) And dateacte <= hospdatefin(i) Then
                dedans = "HOP"
            End If
        Next
        Return dedans
    End Function
    ''' <summary>
    ''' Outside detail mode every date passes. In detail mode only dates inside the stay at hospind,
    ''' both ends inclusive, pass.
    ''' </summary>
    Function aafficherhospitalisation(ByVal dansdetail As Boolean, ByVal dateacte As DateTime) As Boolean


        If dansdetail = False Then
            Return True
        End If
        If dateacte >= hospdatedeb(hospind) And dateacte <= hospdatefin(hospind) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Clears and refills list_histo for the category chosen by index: 0 to 3 keep contexts whose
    ''' nature is "AM", "RD", "LB" or "OF" respectively, 4 lists work stoppages, 5 outside detail
    ''' mode lists "CP" stays, and 6 (or 5 in detail mode) lists "TR" services. Column count and
    ''' order differ by category, so the ListView's columns must match the index passed. In detail
    ''' mode, rows are limited to the stay at hospind.
    ''' </summary>
    Sub hriremplirlistview(ByVal index As Integer, ByVal donnees_Histo_Response As ServiceHR.type_consulterHRResponse, ByVal list_histo As ListView, ByVal dansdetailhop As Boolean)
        If dansdetailhop = True Then list_histo.HotTracking = True Else list_histo.HotTracking = False

        Try

            ' Clearing first makes each call replace the rows of the previous one.
            list_histo.Items.Clear()
            If index = 0 Or index = 1 Or index = 2 Or index = 3 Then
                For Each m As ServiceHR.CURMEDContexteMA In donnees_Histo_Response.CURMED.ContexteMA
                    Dim x$
                    x = m.Nature.Value
                    ' Only the nature code paired with the current index passes. Other contexts
                    ' fall through to the empty Else.
                    If (m.Nature.Value = "AM" And index = 0) Or (m.Nature.Value = "RD" And index = 1) Or (m.Nature.Value = "LB" And index = 2) Or (m.Nature.Value = "OF" And index = 3) Then
                        ' A context with a Hospitalisation gives a single "HOS" summary row
                        ' instead of rows for its executions.
                        If m.Hospitalisation Is Nothing Then
                            If m.Execution Is Nothing Then Continue For
                            For Each exe As ServiceHR.CURMEDContexteMAExecution In m.Execution

                                If exe Is Nothing Then Continue For
                                If exe.ActeFacture Is Nothing Then
                                    If exe.PrestationFacturee Is Nothing Then Continue For
                                    For Each pef In exe.PrestationFacturee
                                        If pef.DetailDePrestation Is Nothing Then
                                            If pef.Nature Is Nothing Then Continue For
                                            If aafficherhospitalisation(dansdetailhop, pef.Date) Then
                                                ' Eight columns: in-stay flag, date, risk, nature
                                                ' code, coefficient with up to two decimals, nature
                                                ' label, executant attribute label, exoneration.
                                                list_histo.Items.Add(New ListViewItem({encourshospitalisation(pef.Date), Format$(pef.Date, "dd/MM/yyyy"), pef.Risque.Value, pef.Nature.Code, Format$(pef.Coefficient, "####.##"), pef.Nature.Libelle, exe.Executant.AttributProf.Libelle, exopfsipasnull(pef)}))
                                                list_histo.Items(list_histo.Items.Count - 1).BackColor = couleurgrille(list_histo.Items.Count - 1)
                                            End If
                                        Else
                                            For Each dpp In pef.DetailDePrestation
                                                If dpp.Delivre Is Nothing Then Continue For
                                                ' For index 3, all delivered items of one detail
                                                ' collapse into a single row. A "CIP" or "LPP" item
                                                ' supplies the product label (the last one seen
                                                ' wins), a "CIP" item also supplies codegen, and a
                                                ' "DCI" item supplies the active-ingredient label
                                                ' and code. With only an "LPP" item, codegen stays
                                                ' "".
                                                If index = 3 Then
                                                    Dim cip$, princact$, gencd$, codegen$
                                                    cip = ""
                                                    princact = ""
                                                    gencd = ""
                                                    codegen = ""
                                                    For Each deli In dpp.Delivre
                                                        If deli.L = "CIP" Or deli.L = "LPP" Then
                                                            cip = deli.Libelle
                                                            If deli.L = "CIP" Then codegen = deli.Code
                                                        End If
                                                        If deli.L = "DCI" Then
                                                            princact = deli.Libelle
                                                            gencd = deli.Code
                                                        End If
                                                    Next
                                                    If aafficherhospitalisation(dansdetailhop, pef.Date) Then
                                                        list_histo.Items.Add(New ListViewItem({encourshospitalisation(pef.Date), Format$(pef.Date, "dd/MM/yyyy"), pef.Risque.Value, Format$(dpp.Quantite, "####.##"), cip, princact, exopfsipasnull(pef), codegen, gencd}))
                                                        list_histo.Items(list_histo.Items.Count - 1).BackColor = couleurgrille(list_histo.Items.Count - 1)
                                                    End If
                                                Else
                                                    ' For index 2 each delivered item becomes its own
                                                    ' row. Indexes 0 and 1 add nothing for services with
                                                    ' details.
                                                    For Each deli In dpp.Delivre
                                                        If index = 2 Then
                                                            If aafficherhospitalisation(dansdetailhop, pef.Date) Then
                                                                list_histo.Items.Add(New ListViewItem({encourshospitalisation(pef.Date), Format$(pef.Date, "dd/MM/yyyy"), pef.Risque.Value, Format$(dpp.Quantite, "####.##"), deli.Libelle, deli.Code, exopfsipasnull(pef)}))
                                                                list_histo.Items(list_histo.Items.Count - 1).BackColor = couleurgrille(list_histo.Items.Count - 1)
                                                            End If
                                                        Else

                                                        End If
                                                    Next
                                                End If
                                            Next
                                        End If
                                    Next
                                Else
                                    For Each ac In exe.ActeFacture

                                        If ac Is Nothing Then Continue For
                                        Dim listval() As String
                                        ' A billed act always shows "1" in the quantity column and
                                        ' has seven columns.
                                        listval = {encourshospitalisation(ac.Date), Format$(ac.Date, "dd/MM/yyyy"), ac.Risque.Value, ac.Acte.Code, "1", ac.Acte.Libelle, exoafsipasnull(ac)}
                                        Dim lvi As New ListViewItem(listval)
                                        ' Everything after Then sits on one single-line If, so the
                                        ' row is coloured only when it was added.
                                        If aafficherhospitalisation(dansdetailhop, ac.Date) Then list_histo.Items.Add(lvi) : list_histo.Items(list_histo.Items.Count - 1).BackColor = couleurgrille(list_histo.Items.Count - 1)

                                    Next
                                End If
                            Next
                        Else
                            ' Adding a plain string creates an item whose text fills only the
                            ' first column.
                            list_histo.Items.Add("HOS " & Format$(m.Hospitalisation.Debut, "dd/MM/yyyy") & " : " & Format$(m.Hospitalisation.Fin, "dd/MM/yyyy")) : list_histo.Items(list_histo.Items.Count - 1).BackColor = couleurgrille(list_histo.Items.Count - 1)

                        End If
                    Else

                    End If
                Next
            ElseIf index = 4 Then
                For Each m As ServiceHR.CURMEDContexteMA In donnees_Histo_Response.CURMED.ContexteMA
                    Dim x$
                    x = m.Nature.Value
                    If m.ArretDeTravail Is Nothing Then
                        Continue For
                    Else
                        If aafficherhospitalisation(dansdetailhop, m.ArretDeTravail.Debut) Then
                            ' The first column is empty because stoppages get no in-stay flag.
                            ' Filtering uses the stoppage start date.
                            list_histo.Items.Add(New ListViewItem({"", Format$(m.ArretDeTravail.Debut, "dd/MM/yyyy"), Format$(m.ArretDeTravail.Fin, "dd/MM/yyyy")}))
                            list_histo.Items(list_histo.Items.Count - 1).BackColor = couleurgrille(list_histo.Items.Count - 1)


                        End If
                    End If
                Next
            ElseIf index = 5 And dansdetailhop = False Then
                For Each m As ServiceHR.CURMEDContexteMA In donnees_Histo_Response.CURMED.ContexteMA
                    Dim x$
                    x = m.Nature.Value
                    If m.Nature.Value = "CP" Then
                        If m.Hospitalisation Is Nothing Then
                            Continue For
                        Else
                            If IsDate(m.Hospitalisation.Debut) And IsDate(m.Hospitalisation.Fin) Then
                                If m.Execution Is Nothing Then Continue For
                                For Each ex As ServiceHR.CURMEDContexteMAExecution In m.Execution
                                    If ex.ActeFacture Is Nothing Then
                                        ' Both branches add the same row, whether or not the
                                        ' execution has billed acts.
                                        list_histo.Items.Add(New ListViewItem({Format$(m.Hospitalisation.Debut, "dd/MM/yyyy"), Format$(DateDiff(DateInterval.Day, m.Hospitalisation.Debut, m.Hospitalisation.Fin), "####0"), m.ServiceFacture.Risque.Value, ex.Cadre.Libelle, "", ex.Cadre.Code}))
                                    Else
                                        list_histo.Items.Add(New ListViewItem({Format$(m.Hospitalisation.Debut, "dd/MM/yyyy"), Format$(DateDiff(DateInterval.Day, m.Hospitalisation.Debut, m.Hospitalisation.Fin), "####0"), m.ServiceFacture.Risque.Value, ex.Cadre.Libelle, "", ex.Cadre.Code}))
                                    End If

                                    ' dansdetailhop is always False in this branch, so the test
                                    ' always passes: every row is coloured and HotTracking is
                                    ' switched on.
                                    If aafficherhospitalisation(dansdetailhop, m.Hospitalisation.Debut) Then
                                        list_histo.Items(list_histo.Items.Count - 1).BackColor = couleurgrille(list_histo.Items.Count - 1)
                                        list_histo.HotTracking = True
                                    End If
                                Next

                            End If
                        End If
                    Else
                    End If
                Next
            ElseIf index = 6 Or (index = 5 And dansdetailhop) Then
                For Each m As ServiceHR.CURMEDContexteMA In donnees_Histo_Response.CURMED.ContexteMA
                    Dim x$
                    x = m.Nature.Value
                    If m.Nature.Value = "TR" Then
                        If m.Execution Is Nothing Then Continue For
                        For Each exe As ServiceHR.CURMEDContexteMAExecution In m.Execution

                            If exe Is Nothing Then Continue For
                            If exe.ActeFacture Is Nothing Then
                                If exe.PrestationFacturee Is Nothing Then Continue For
                                For Each pef In exe.PrestationFacturee
                                    If pef.DetailDePrestation Is Nothing Then
                                        If pef.Nature Is Nothing Then Continue For
                                        If aafficherhospitalisation(dansdetailhop, pef.Date) Then
                                            ' The last column shows "oui" when an exoneration
                                            ' exists and is blank otherwise.
                                            list_histo.Items.Add(New ListViewItem({encourshospitalisation(pef.Date), Format$(pef.Date, "dd/MM/yyyy"), pef.Risque.Value, pef.Nature.Libelle, IIf(pef.Exoneration Is Nothing, "", "oui")}))
                                            list_histo.Items(list_histo.Items.Count - 1).BackColor = couleurgrille(list_histo.Items.Count - 1)
                                        End If

                                    Else
                                    End If
                                Next
                            Else
                            End If
                        Next
                    End If
                Next
            End If

            ' Forces a repaint so the new rows and colours show at once.
            list_histo.Refresh()
        Catch
            ' The popup replaces any detail of the exception. Rows added before the failure stay
            ' in the list.
            teleservices_librairie.afficherPopUp("Erreur.", PopupErreurType.toutes_erreurs, "")
            Exit Sub
        End Try
    End Sub

End Module
