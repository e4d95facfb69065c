' Shared helpers that read the formatel yes/no INI option into StringUtil.vformatel, add the
' BioPreferencesVariables table to a DAO database when it is absent, and compute the Easter date
' of a year by integer arithmetic. The routines are independent and share no state beyond
' StringUtil.vformatel. Option Compare Text makes the "yes" string test case-insensitive.
Option Compare Text
Public Module FonctionsCommunesIxraNixTeltarex

    Public Const type_var_libre As Short = 0
    Public Const type_var_liste As Short = 1
    Public Const type_var_num As Short = 2
    Public Const type_var_date As Short = 3
    Public Const type_var_choix As Short = 4
    Public Const type_var_texte As Short = 5


    Public Sub initialiserDossierPatient(NomCompletAppIni As String)
        Dim valchaine As String
        Dim retoursize As Integer

        valchaine = Space$(255)
        ' Reads key formatel of section option into the 255-space buffer, allowing 250 characters,
        ' with "yes" as the default when the key is missing.
        retoursize = gereBaseSqlFISIModule.GetPrivateProfileString("option", "formatel", "yes", valchaine, 250, NomCompletAppIni)
        valchaine = Trim$(valchaine)
        ' Drops the last character left after Trim$, the terminator written after the value into
        ' the space-filled buffer.
        valchaine = Left$(valchaine, Len(valchaine) - 1)
        If valchaine = "yes" Then
            ' -1 is the VB True value; any value other than "yes", in any letter case, gives 0.
            StringUtil.vformatel = -1
        Else
            StringUtil.vformatel = 0
        End If
    End Sub


    Public Sub checkChampsCommunsTeltarexIxraNix(ByRef dbPat As DAO.Database)
        Try

            ' The table is created only when missing, so repeated calls leave an existing table
            ' and its data untouched.
            If Not BaseUtil.checkExistTable(dbPat, "BioPreferencesVariables", structures_publiques_generales.g_SQL) Then

                Dim tdfNew As DAO.TableDef
                tdfNew = dbPat.CreateTableDef("BioPreferencesVariables")
                With tdfNew
                    .Fields.Append(.CreateField("loinc_code", DAO.DataTypeEnum.dbText, 8))
                    .Fields.Append(.CreateField("unite_lign_ex", DAO.DataTypeEnum.dbText, 50))
                End With
                dbPat.TableDefs.Append(tdfNew)

            End If


        Catch ex As Exception
            ' A bare Throw passes the original DAO exception up with its stack trace intact.
            Throw
        End Try


    End Sub


    Public Function DateDePaques(curDate As Date) As Date
        ' Only the year of curDate is used; the integer steps lead straight to a month and a day.
        Dim A As Integer = curDate.Year
        'Calcul de Pâques
        Dim B As Integer = A Mod 19
        Dim C As Integer = A \ 100
        Dim D As Integer = A Mod 100
        Dim E As Integer = C \ 4
        Dim f As Integer = C Mod 4
        Dim g As Integer = (C + 8) \ 25
        Dim h As Integer = (C - g + 1) \ 3
        Dim i As Integer = (19 * B + C - E - h + 15) Mod 30
        Dim k As Integer = D \ 4
        Dim l As Integer = D Mod 4
        Dim m As Integer = (32 + 2 * f + 2 * k - i - l) Mod 7
        Dim n As Integer = (B + 11 * i + 22 * m) \ 451
        ' Récupérer le mois et le jour de Pâques
        Dim P_mois As Integer = (i + m - 7 * n + 114) \ 31
        Dim P_jour As Integer = ((i + m - 7 * n + 114) Mod 31) + 1
        Dim donneesPqs As New Date(A, P_mois, P_jour)
        Return donneesPqs

    End Function

End Module
