Option Strict Off
Option Explicit On

''' <summary>
''' What the prescription screens share: the prescription being written, the pharmacy chosen for
''' it, the showing of an ePrescription, the long-term illness table (ALD / CIM-10), and the
''' helpers of the old Vidal library (its strings, its HTML pages).
''' </summary>
Module Mod_Ordo

    Public OrdonnanceEnCours As New T_OrdonnanceEnCours
    Public pharmacieHabilitee As String = ""
    Public g_cip As String = ""

    ''' <summary>The long-term illnesses by CIM-10 code (tables\ALD_CIM10.csv: code;ald), loaded once.</summary>
    Public ald_cim As Dictionary(Of String, String) = Nothing

    ''' <summary>Shows an ePrescription (its number, and who or when it is for) in the ePrescription screen.</summary>
    Public Sub visu_Epresc(ByVal l_numero As String, ByVal l_info1 As String, ByVal l_info2 As String)
        FormVisuEprescription.TextBox1.Text = Trim(l_numero)
        FormVisuEprescription.Text = "ePrescription " & Trim(l_numero) & If(Trim(l_info1 & " " & l_info2) <> "", " - " & Trim(l_info1 & " " & l_info2), "")
        FormVisuEprescription.Show()
        FormVisuEprescription.Focus()
    End Sub

    ''' <summary>Loads tables\ALD_CIM10.csv (beside the program) into ald_cim; raises an error when the file is missing.</summary>
    Public Sub chargeald_cim()
        If ald_cim IsNot Nothing Then Exit Sub
        Dim chemin As String = System.IO.Path.Combine(Application.StartupPath, "tables", "ALD_CIM10.csv")
        Dim table As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each ligne As String In System.IO.File.ReadAllLines(chemin, System.Text.Encoding.GetEncoding(1252))
            Dim t As String() = ligne.Split(";"c)
            If t.Length >= 2 AndAlso Trim(t(0)) <> "" AndAlso Not table.ContainsKey(Trim(t(0))) Then table.Add(Trim(t(0)), Trim(t(1)))
        Next
        ald_cim = table
    End Sub

    ''' <summary>The text the old Vidal library holds behind a pointer.</summary>
    Public Function fnszChaineOVP(ByVal l_pointeur As Integer) As String
        Try
            Dim buffer As String = Space(4096)
            TVS_gMvSmpl32Fn.VDL_ptr2str2(l_pointeur, 0, 4096, buffer)
            Return Trim(Replace(buffer, vbNullChar, ""))
        Catch ex As Exception
            Divers.Log("fnszChaineOVP : " & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>Makes sure the page l_fichier is a whole HTML page (head with its code page) and gives its address.</summary>
    Public Function etete_HTML(ByVal l_fichier As String) As String
        Try
            Dim chemin As String = l_fichier.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
            Dim texte As String = If(System.IO.File.Exists(chemin), System.IO.File.ReadAllText(chemin, System.Text.Encoding.GetEncoding(1252)), "")
            If texte.IndexOf("<html", StringComparison.OrdinalIgnoreCase) < 0 Then
                texte = "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=windows-1252""></head><body>" & texte & "</body></html>"
                System.IO.File.WriteAllText(chemin, texte, System.Text.Encoding.GetEncoding(1252))
            End If
            Return New System.Uri(System.IO.Path.GetFullPath(chemin)).AbsoluteUri
        Catch ex As Exception
            Divers.Log("etete_HTML : " & ex.Message)
            Return l_fichier
        End Try
    End Function

End Module
