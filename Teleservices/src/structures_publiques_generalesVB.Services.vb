''' <summary>
''' Rest of structures_publiques_generalesVB (structures_publiques.vb): the program's services as
''' plain calls, for the code that calls them without naming the object that gives them.
''' </summary>
Partial Public Module structures_publiques_generalesVB

    Public Function afficherPopUp(ByVal message As String, ByVal type As PopupErreurType, ByVal titre As String) As MsgBoxResult
        If teleservices_librairie Is Nothing Then Return MsgBox(message, If(type = PopupErreurType.Erreur, MsgBoxStyle.Critical, MsgBoxStyle.Information), titre)
        Return teleservices_librairie.afficherPopUp(message, type, titre)
    End Function

    Public Function getIdentifiantPatientCourant() As String
        Return teleservices_librairie.getIdentifiantPatientCourant()
    End Function

    Public Function getInfosPraticienCourant() As infosPraticien
        Return teleservices_librairie.getInfosPraticienCourant()
    End Function

    Public Function getIndividusINS(ByVal idPatient As String) As INDIVIDU_INS
        Return teleservices_lib_dmp.getIndividusINS(idPatient)
    End Function

End Module
