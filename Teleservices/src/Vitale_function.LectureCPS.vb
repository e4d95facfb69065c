Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Vitale_function's CPS reading and the ALD and situation lookups of the 1.40 cards.
''' TrapSSVError is Fisisv32's.
''' </summary>
Partial Public Module Vitale_function

    'permet la lecture de la date  au format AAMMJJ
    Function cvdateaammjj(ByVal dateentree As String) As String
        ' Takes the digits at positions 3 to 8, so an eight-digit year-first date "19850712" gives
        ' "850712". A non-numeric value, or one shorter than 6 characters, gives "000000".
        If (IsNumeric(dateentree) And Len(dateentree) >= 6) Then
            cvdateaammjj = Mid(dateentree, 3, 2) & Mid(dateentree, 5, 2) & Mid(dateentree, 7, 2)
        Else
            cvdateaammjj = "000000"
        End If
    End Function

    Public Sub TrapError(ByRef l As Integer)
        ' -4 is the "Structure non existante" code, which the read loops get when there are no
        ' more blocks. It is therefore not reported.
        If l < 0 And Not (l = -4) Then MsgBox("La fonction a renvoyé la valeur " & CStr(l))
    End Sub

    Public Function LireCPS() As cps
        Dim valeurRetour As Integer
        Dim A As String
        Dim LigneEntete As String = Space(255)
        Dim ficCPS As fcodepin

        ' GetPrivateProfileString returns the number of characters copied. Left cuts the space
        ' padding, and a return of 0 falls back to the default name.
        valeurRetour = GetPrivateProfileString("general", "rescps", "CPS", LigneEntete, 255, Filenameini)
        If (valeurRetour = 0) Then
            G_resCPS = "CPS"
        Else
            G_resCPS = Left(LigneEntete, valeurRetour)
        End If

        valeurRetour = GetPrivateProfileString("general", "resvitale", "Log_SV", LigneEntete, 255, Filenameini)
        If (valeurRetour = 0) Then
            G_resVitale = "Log_SV"
        Else
            G_resVitale = Left(LigneEntete, valeurRetour)
        End If


        ' The holder fields are set to empty arrays before the PIN dialog. If the read fails, the
        ' caller gets empty values rather than unset ones.
        LireCPS.titucps = Nothing
        LireCPS.titucps.noident = CType("", Char())
        LireCPS.titucps.cleident = CType("", Char())
        LireCPS.titucps.nom = CType("", Char())
        LireCPS.titucps.prenom = CType("", Char())
        LireCPS.situcps = New List(Of SSVBloc)

        ficCPS = New fcodepin
        ficCPS.ShowDialog()
        ficCPS.Dispose()

        ' lectureOK is read only after the modal dialog has closed.
        If lectureOK = True Then

            A = New String(" "c, 64000)

            valeurRetour = Fisisv32.FISISV_RecupStruct(0, A, 64000)
            ' Index 0 is taken as the holder block only when the library reports type 1.
            If (valeurRetour = 1) Then

                Dim pBloc2 As SSVBloc
                pBloc2 = SSVBuffer2Bloc(A)
                LireCPS.titucps.typcarte = CType(pBloc2.Fields(0), Char())
                LireCPS.titucps.tyidnat = CType(pBloc2.Fields(1), Char())
                LireCPS.titucps.noident = CType(pBloc2.Fields(2), Char())
                LireCPS.titucps.cleident = CType(pBloc2.Fields(3), Char())
                LireCPS.titucps.nom = CType(pBloc2.Fields(5), Char())
                LireCPS.titucps.prenom = CType(pBloc2.Fields(6), Char())
                LireCPS.titucps.codciv = CType(pBloc2.Fields(4), Char())
                ' This flag is only ever set here, never cleared.
                If (Left(New String(LireCPS.titucps.noident), 2) = "99") Then ' carte de test
                    carte_de_test = True
                End If
            End If
            ' Indices 1 to 5 are tried, and only type-2 blocks are kept, so there are at most five
            ' situations.
            For i As Int16 = 0 To 4

                A = New String(" "c, 64000)
                valeurRetour = Fisisv32.FISISV_RecupStruct(i + 1, A, 64000)
                If (valeurRetour = 2) Then
                    Dim pBloc As SSVBloc
                    pBloc = SSVBuffer2Bloc(A)

                    LireCPS.situcps.Add(pBloc)

                End If

            Next
        End If

    End Function

    ''' <summary>
    ''' Type 0 of getsituald140. ancienald and dateexecution are not used for the period search.
    ''' </summary>
    Public Function voirald(ByVal indicebenef As Integer, ByRef ancienald As String, ByRef dernieredate As Date, ByRef dateexecution As Date) As String
        'fonction qui rend les infos droit, pour etre compatible avec la 131
        Return getsituald140(0, indicebenef, dernieredate, 0, dateexecution)
    End Function

    ''' <summary>
    ''' Searches this beneficiary's 106 periods for one that covers the current date. When none
    ''' covers it, the result is "0" for type 0 and "0100" for any other type.
    ''' </summary>
    Public Function getsituald140(ByRef typed, ByRef indicebenef, ByRef dernieredate, ByRef forcagesiserie, ByRef datexec) As String
        ' recherche la periode cmu valide a la date du jour
        ' typed = 0  type ald
        Dim datetesten As Date
        Dim periodeouv, periodeferm As Date
        Dim i As Short
        Dim nbperccendate As Short
        Dim rendererreur As Boolean

        rendererreur = True

        ' The periods are tested against the current date and time. The dernieredate and datexec
        ' parameters are not read.
        datetesten = Now
        nbperccendate = VITALE.cbenef(indicebenef).nbpercc
        'test si periode cmu a la date requise
        For i = 1 To nbperccendate

            If VITALE.cbenef(indicebenef).percc(i).Fields(0) = "" Then
                ' An empty start date means open from the distant past, and an empty end date
                ' means open-ended. The literals are day/month/year, as is the output of
                ' cvdatejjmmaaaa, so CDate relies on a culture that reads the day first.
                periodeouv = CDate("01/01/1800")
            Else
                periodeouv = CDate(cvdatejjmmaaaa(VITALE.cbenef(indicebenef).percc(i).Fields(0)))
            End If

            ' 1998 was not a leap year. This date would not convert with CDate, so it is rewritten
            ' in the card data itself before the conversion.
            If VITALE.cbenef(indicebenef).percc(i).Fields(1) = "199802290000" Then VITALE.cbenef(indicebenef).percc(i).Fields(1) = "199802280000"

            If VITALE.cbenef(indicebenef).percc(i).Fields(1) = "" Then
                periodeferm = CDate("31/12/3999")
            Else
                periodeferm = CDate(cvdatejjmmaaaa(VITALE.cbenef(indicebenef).percc(i).Fields(1)))

            End If
            'si la date a tester est entre les deux
            If periodeouv <= datetesten And periodeferm >= datetesten Then Exit For
        Next i


        ' renvoi des infos si trouvee
        If i <= nbperccendate Then
            ' The first matching period wins. Type 0 returns field 2 of that period and type 1
            ' returns field 3. When no period matches, the loop leaves i at nbperccendate + 1.
            getsituald140 = VITALE.cbenef(indicebenef).percc(i).Fields(typed + 2)
            Exit Function   'sortie de fonction avec info cmu trouvee
        Else  'pas de CMU a la date de test
            Select Case typed

                Case 0
                    getsituald140 = "0"
                Case Else
                    getsituald140 = "0100"
            End Select
            Exit Function   'sortie de fonction avec info vide a la date de test

        End If

    End Function

    ''' <summary>
    ''' Type 1 of getsituald140, so field 3 of the matching period, or "0100" when no period
    ''' matches.
    ''' </summary>
    Public Function voirsitu(ByRef indicebenef As Object, ByRef anciensitu As Object, ByRef dernieredate As Object, ByRef dateexecution As Object) As String
        'différence avec voirald : le type est 1

        Return getsituald140(1, indicebenef, dernieredate, 0, dateexecution)
    End Function

End Module
