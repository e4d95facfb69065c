' What OrdoStruct hands to frmOrdoStructAjout before ShowDialog, and what it reads back.
Partial Friend Class frmOrdoStructAjout
    Inherits System.Windows.Forms.Form

    ''' <summary>Line edited (0 for an added line).</summary>
    Public Index As Integer
    ''' <summary>Line after which the added lines go (0: none selected).</summary>
    Public InsererApres As Integer
    Public DateDebut As Date
    Public IdOrdoStruct As Integer
    Public IdPatient As Integer
    Public DefautDuree As Short
    Public DefautDureeEn As String
    Public IxraNixDb As DAO.Database
    Public IxranixIni As String
    Public consultant As String
    Public S_backcolor As System.Drawing.Color
    Public S_forecolor As System.Drawing.Color
    Public S_backcolorZS As System.Drawing.Color
    Public S_forecolorZS As System.Drawing.Color
    ''' <summary>True once a line has been added, renewed or stopped.</summary>
    Public Enregistrement As Boolean

End Class
