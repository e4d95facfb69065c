Imports System.Runtime.InteropServices
Imports IxraNix.Declaration

Module Modflic


	'fonction DLL de l'ble.flu
	Public Declare Function Flic32c_Version Lib "Flic32c.DLL" () As Integer

    Declare Function Flic32c_VerifLicence Lib "Flic32c.DLL" (ByVal lProduit As Integer, ByVal lModule As Integer, ByVal bDemander As Integer, ByVal bPremiereExecUniquement As Integer) As Integer

    Public Sub fliccontrole()

        'Un code renvoye par la fonction positif signifie une erreur potentiellement grave pour la scurisation.
        'Un code renvoye ngatif signifie ajout sur la dure de dcouverte mais la licence est acquise (demo car non paye ou date d'abonement dpasse).
        ' l'application continue de s'excuter.

        Try
            Dim i4Return As Integer
            Dim l1 As Short


            For l1 = 0 To 1
                i4Return = Flic32c_VerifLicence(9, 2, l1, 0)  'verifie une seule fois  et non pas systmatiquement.

                Select Case System.Math.Sign(i4Return)
                    'Rien
                    Case 0
                        MsgBox("Erreur interne : Sgn(l5) = 0")
                        End
                        'Ok
                    Case 1
                        vardemo = 0
                        l1 = 2

                    Case -1
                        ' Erreur de scurit vidant la poursuite de l'application

                        vardemo = -1
                        If l1 = 0 Then
                            Select Case i4Return
                                'ok
                                Case -1

                                'Erreur de CRC
                                Case -2, -3
                                    Msg = "ATENTION : Erreur de contrôle du numéro de licence." + vbCrLf
                                    Msg = Msg + "IxraNix est maintenant en version de démonstration." + vbCrLf
                                    Msg = Msg + "Contactez votre revendeur."
                                    MsgBox(Msg, vbCritical, "Chargement de Ixranix")

                                Case -4 'Ok

                                Case Else
                                    Msg = "ATTENTION : La date de validité de votre licence est dépassée." + vbCrLf
                                    Msg = Msg + "IxraNix est maintenant en version de démonstration." + vbCrLf
                                    Msg = Msg + "Contactez votre revendeur."
                                    MsgBox(Msg, vbCritical, "Chargement de Ixranix")
                            End Select
                        End If
                End Select
            Next

        Catch ex As Exception
            Msg = "Attention, erreur de contrôle " + ex.Message + vbCrLf + ex.StackTrace + " ." + vbCrLf
            Msg = Msg + "Votre logiciel risque de ne plus fonctionner correctement." + vbCrLf
            Msg = Msg & "Contacter votre revendeur!"
            MsgBox(Msg, MsgBoxStyle.Critical, "Chargement de Ixranix")
            vardemo = -1
            Exit Sub
        End Try
    End Sub


    Public Sub fliccontrolelight()

        Dim i4Return As Integer

        ' lKey est impose  1 pour FusionForm
        'Un code renvoye par la fonction positif signifie une erreur potentiellement grave pour la scurisation.
        'Un code renvoye ngatif signifie ajout sur la dure de dcouverte mais la licence est acquise (demo car non payant ou date d'abonement dpasse).
        ' l'application continue de s'excuter.
        On Error GoTo fin

        i4Return = Flic32c_VerifLicence(1, 0, 0, 0) 'verifie une seule fois  et non pas systmatiquement.

        Select Case System.Math.Sign(i4Return)
            'Rien
            Case 0
                MsgBox("Erreur interne : Sgn(l5) = 0")
                End
                'Ok
            Case 1
                vardemo = 0


            Case -1

                vardemo = -1
                Select Case i4Return
                    'ok
                    Case -1

                    'Erreur de CRC
                    Case -2, -3, -4
                        Msg = "ATENTION : Erreur de contrôle du numéro de licence." & vbCrLf
                        Msg = Msg & "IxraNix est maintenant en version de démonstration." & vbCrLf
                        Msg = Msg & "Contactez votre revendeur."
                        MsgBox(Msg, vbCritical, "Chargement de Ixranix")

                    Case Else
                        Msg = "ATTENTION : La date de validité de votre licence est dépassée." & vbCrLf
                        Msg = Msg & "IxraNix est maintenant en version de démonstration." & vbCrLf
                        Msg = Msg & "Contactez votre revendeur."
                        MsgBox(Msg, vbCritical, "Chargement de Ixranix")
                End Select


        End Select

        Exit Sub
fin:
        If (Err.Number <> 48) Then
            Msg = "Attention, erreur de contrôle N° " & Str(Err.Number) & " ." & vbCrLf
            Msg = Msg & "Votre logiciel risque de ne plus fonctionner correctement." & vbCrLf
            Msg = Msg & "Contacter votre revendeur!"
            MsgBox(Msg, vbCritical, "Chargement de Ixranix")
            vardemo = -1
        Else
            Msg = "Attention, erreur de contrôle N° " & Str(Err.Number) & " ." & vbCrLf & vbCrLf
            Msg = Msg & "Un fichier DLL est introuvable!" & vbCrLf & vbCrLf
            Msg = Msg & "Votre logiciel risque de ne plus fonctionner correctement." & vbCrLf
            Msg = Msg & "Contacter votre revendeur!"
            MsgBox(Msg, vbCritical, "Chargement de Ixranix")
            vardemo = -1
            Exit Sub
        End If

    End Sub

    Public Function flicmediavidal() As Integer


        Dim lret As Integer
        Dim matcheurstab As DAO.Recordset
        lret = 0


        Dim lbidon As Integer
        Dim ljemedbase As Integer

        Select Case g_typevidal

            Case 1, 2
                ljemedbase = 6
            Case 3, 4
                ljemedbase = 16
            Case Else
                Return lret
        End Select


        'vérifie licence

        lbidon = veriftoutelicence(1, ljemedbase)
        If (lbidon <> 0) Then
            lret = -1
        Else

            matcheurstab = mydb.OpenRecordset("select * from patient", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)

            If (matcheurstab.BOF And matcheurstab.EOF) Then
                lret = -1
            Else
                matcheurstab.MoveLast()
                If matcheurstab.Fields("Identifiant").Value < 100 Then
                    lret = -1
                End If
            End If
            matcheurstab.Close()
        End If

        Return lret
    End Function


    Public Function flicimport() As Integer

        'vérifie licence

        Dim l As Integer
        l = veriftoutelicence(1, 4)

        If (l <> 0) Or (CDbl(identgene) <= 100) Then
            Return (-1)
        Else
            g_MSG_titre = FlashScreen.ChargerRessource(312, "", "", "", "", "")
            g_MSG1 = FlashScreen.ChargerRessource(314, "", "", "", "", "")
            g_MSG2 = FlashScreen.ChargerRessource(313, g_MSG1, "", "", "", "")
            MsgBox(g_MSG2, MsgBoxStyle.Critical, g_MSG_titre)
            Return (0)
        End If

    End Function

    Public Function veriftoutelicence(ByVal vproduit As Integer, ByVal vmodule As Integer, Optional ByVal vdemande As Integer = 0, Optional ByVal vdemande1 As Integer = 0) As Integer

        ' cette fonction est équivalente à VerifLicence1 et VerifLicence2
        'elle sert a actualiser les licences sur la subduration.
        Dim i4Return As Integer

        ' lKey est imposé à 1 pour FusionForm
        'Un code renvoyé par la fonction positif signifie que c'est SCU et donc c'est une erreur potentiellement grave pour la sécurisation.
        'Un code renvoyé négatif signifie qu'elle date la fin de la découverte et que la licence concerne la version acquise (demo car non payé ou date d'abonement dépassée).
        'Dans le cas d'une erreur on continue à exécuter l'application.
        On Error GoTo fin


        i4Return = Flic32c_VerifLicence(vproduit, vmodule, vdemande, vdemande1)

        Select Case System.Math.Sign(i4Return)
            'Rien
            Case 0
                Return (0)
                'Ok
            Case 1
                Return (-1)


            Case -1
                Return (0)

        End Select

        Exit Function
fin:

        If (Err.Number <> 48) Then
            Return (0)

        Else

            Return (0)
        End If

    End Function

End Module
