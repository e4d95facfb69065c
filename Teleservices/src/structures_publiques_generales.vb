''' <summary>
''' Settings of the running program shared with the library: its ini files, its name, the
''' database kind, its open databases and the lists loaded once.
''' </summary>
Public Module structures_publiques_generales
    ''' <summary>The user's ini file.</summary>
    Public Filenameini As String = ""
    ''' <summary>The teleservices' ini file.</summary>
    Public tcecini As String = ""
    ''' <summary>Ini of the card reader library (FISISV32).</summary>
    Public fisisv32ini As String = ""
    ''' <summary>Ini of the received-messages (HPRIM) base.</summary>
    Public hprimIni As String = ""
    ''' <summary>Ini of the program the received messages are filed into.</summary>
    Public ixranixini As String = ""
    Public nomApplication As String = "IXRANIX"
    ''' <summary>True when the databases are on SQL Server rather than in files.</summary>
    Public g_SQL As Boolean = False
    ''' <summary>Document types of the DMP, loaded on first use.</summary>
    Public typesDoc As DMPLibrary.VIHF.Role() = Nothing
    ''' <summary>Towns by postal code, and the same without accents, for the address fields.</summary>
    Public liste_villes As Dictionary(Of String, String) = Nothing
    Public liste_villes_nf As Dictionary(Of String, String) = Nothing
    ''' <summary>Documents and patient bases of the program the messages are filed into.</summary>
    Public db_docu As DAO.Database = Nothing
    Public db_pat As DAO.Database = Nothing
End Module
