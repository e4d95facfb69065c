''' <summary>
''' Filing of the biology results of a received HPRIM report into the program's biology tables
''' (BioExamen, BioLigneExamen), for the patient of the history row.
''' </summary>
Public Module biologie

    ''' <summary>
    ''' Reads the report of history row numeroHisto (messages base dbMessages) and adds its results
    ''' as one exam of the patient in dbProgramme, linked to correspondance nocorres and to the
    ''' prescribing doctor. False when the report can't be read or holds no result.
    ''' </summary>
    Public Function BioIntegerDansIxraNix(ByVal dbMessages As DAO.Database, ByVal dbProgramme As DAO.Database, ByVal numeroHisto As Integer, ByVal nocorres As Integer, ByVal medecinPrescripteur As String) As Boolean
        Try
            Dim rsh As DAO.Recordset = dbMessages.OpenRecordset("select * from historique where numero = " & numeroHisto)
            If rsh.EOF Then
                rsh.Close()
                Return False
            End If
            Dim identPatient As Integer = CInt(Val(fonctionsCommunes.videsinull(rsh.Fields("patient"))))
            Dim fichier As String = fonctionsCommunes.videsinull(rsh.Fields("fichier"))
            Dim dateExamen As Date = Date.Today
            If IsDate(rsh.Fields("date").Value) Then dateExamen = CDate(rsh.Fields("date").Value)
            rsh.Close()
            If fichier.Length = 0 OrElse Not IO.File.Exists(fichier) Then Return False
            Dim erreurFiltre As Double = 1
            LectureHPRIM.LectureFichier(IO.File.ReadAllText(fichier, System.Text.Encoding.Default), erreurFiltre)
            If LectureHPRIM.resultats.Count <= 1 Then Return False

            Dim rsExam As DAO.Recordset = dbProgramme.OpenRecordset("select * from BioExamen where id_ex = -1", DAO.RecordsetTypeEnum.dbOpenDynaset)
            rsExam.AddNew()
            rsExam.Fields("id_patient").Value = identPatient
            rsExam.Fields("date_presc").Value = dateExamen
            rsExam.Fields("date_result").Value = dateExamen
            rsExam.Fields("libelle_ex").Value = "Résultats reçus"
            rsExam.Fields("Commentaire").Value = "Résultats reçus (correspondance " & nocorres & ")" & If(String.IsNullOrEmpty(medecinPrescripteur), "", " - " & medecinPrescripteur)
            rsExam.Update()
            rsExam.Close()
            Dim rsId As DAO.Recordset = dbProgramme.OpenRecordset("select max(id_ex) as id from BioExamen where id_patient = " & identPatient)
            Dim idExam As Integer = CInt(rsId.Fields("id").Value)
            rsId.Close()
            ' The message's row now opens this exam (visualiserMessage reads "40.<exam>").
            Dim qd As DAO.QueryDef = dbMessages.CreateQueryDef("", "PARAMETERS pid Text, pnum Long; UPDATE historique SET id = pid WHERE numero = pnum")
            qd.Parameters("pid").Value = "40." & idExam
            qd.Parameters("pnum").Value = numeroHisto
            qd.Execute()

            Dim cda As New DMPLibrary.Tools.CDAReader.CDAFile
            cda.dateCDA = dateExamen
            cda.variables = LectureHPRIM.resultats.GetRange(1, LectureHPRIM.resultats.Count - 1)
            CommunBiologie.sauvegardeBiologieDeCDA(dbProgramme, cda, idExam)
            Return True
        Catch ex As Exception
            OutilsCommunication.Log("BioIntegerDansIxraNix : " & ex.Message)
            Return False
        End Try
    End Function

End Module
