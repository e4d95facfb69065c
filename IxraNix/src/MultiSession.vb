Module MultiSession

    Private Structure PROCESSENTRY32
        Public dwSize As Integer
        Public cntUsage As Integer
        Public th32ProcessID As Integer
        Public th32DefaultHeapID As Integer
        Public th32ModuleID As Integer
        Public cntThreads As Integer
        Public th32ParentProcessID As Integer
        Public pcPriClassBase As Integer
        Public dwFlags As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=260)> <VBFixedString(260)> Public szexeFile() As Char
    End Structure


    Private Declare Function Flic32c_VerifLicence Lib "Flic32c.DLL" (ByVal lProduit As Integer, ByVal lModule As Integer, ByVal bDemander As Integer, ByVal bPremiereExecUniquement As Integer) As Integer


    ' FONCTION RETOURNANT LE NOMBRE D'INSTANCES ACTUELLES DU PROGRAMME EN COURS
    Public Function PS_CompterProcess(ByVal NomExe As String) As Integer


        Dim sExeFile As String = ""
        Dim Retour As Integer = 0
        ' The match ignores case and counts every process with that name, the calling one
        ' included.
        NomExe = LCase(NomExe)
        NomExe = RecupererNomFichier(NomExe)

        Try

            Dim processusList() As Process = Process.GetProcesses()

            For Each p In processusList

                If LCase(p.ProcessName) = NomExe Then
                    Retour = Retour + 1
                End If

            Next

        Catch ex As Exception

        End Try

        ' If listing processes fails, the count reached so far is returned.
        Return Retour

    End Function

    ' Fonction retournant True si on a la licence pour adopter le nombre de sessions en cours
    Public Function PS_LicenceMultisessionOK(ByVal NomExe As String, ByVal NombreSessionsGratuites As Integer, ByVal NoProduit As Integer, ByVal DemanderLicence As Boolean) As Boolean
        Dim Compte As Integer, i As Integer, j As Integer
        ' Any runtime error jumps to Erreur and leaves with the value set so far, False if none
        ' was set.
        On Error GoTo Erreur

        ' ON COMPTE LES INSTANCES
        Compte = PS_CompterProcess(NomExe)
        ' SI ON DEPASSE LE NOMBRE DE SESSIONS GRATUITES, ON VERIFIE SI UNE LICENCE EST DISPONIBLE
        If Compte > NombreSessionsGratuites Then

            ' Probes licence IDs from the current instance count up to 32 and stops at the first
            ' one the DLL reports as available (result > 0).
            For i = Compte To 32

                j = Modflic.Flic32c_VerifLicence(NoProduit, i, 0, 0)
                ' IL Y A UNE LICENCE SUPPLEMENTAIRE DISPONIBLE
                If j > 0 Then
                    Exit For
                End If
            Next

            ' On demande de réserver la licence
            ' si l'utilisateur a choisi de réserver des licences par le menu contextuel
            ' sinon, on ne fait rien
            PS_LicenceMultisessionOK = False
            ' A licence found by probing grants the session without reserving anything.
            If j > 0 Then
                Return True
            End If

            If DemanderLicence Then
                ' Passing 1 as the third argument asks for the licence; the result stays False
                ' unless this returns > 0.
                j = Modflic.Flic32c_VerifLicence(NoProduit, Compte, 1, 0)
                If j > 0 Then
                    PS_LicenceMultisessionOK = True
                End If
            End If

        Else
            ' ON N'A PAS DEPASSE LE NOMBRE DE SESSIONS GRATUITES
            Return True
        End If

Sortie:
        Exit Function
Erreur:
        Resume Sortie

    End Function

    ' RECUPERE LE NOMBRE DE SESSIONS SIMULTANEES POSSIBLES SUR LE POSTE
    Public Function PS_NombreLicencesMultisession(NoProduit As Integer) As Integer

        ' LES ID SONT NUMEROTEES DE 1 A 32
        Dim i As Integer
        Dim iLicID As Integer

        iLicID = 32

        ' Counts down, so the highest ID reporting a licence is returned; 0 when none of 1 to 32
        ' does.
        For i = iLicID To 1 Step -1

            Dim j As Integer = Modflic.Flic32c_VerifLicence(NoProduit, i, 0, 0)
            If j > 0 Then
                Return i
            End If

        Next

        Return 0

    End Function

End Module
