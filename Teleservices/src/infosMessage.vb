''' <summary>
''' Plain data holder for one message: identifiers, read and processed flags, patient identity
''' traits, sender, recipient, subject, content, file, criticality, type codes, dates, comments and
''' status. Strings start empty and numbers and flags start at zero or False.
''' </summary>
Public Class infosMessage
    Public numMess As String = ""
    Public traite As Boolean = False
    Public lu As Boolean = False
    Public identPatient As Long = 0L
    Public nomNaissance As String = ""
    Public prenom As String = ""
    Public dateNaissance As String = ""
    Public nir As String = ""
    Public emetteur As String = ""
    Public destinataire As String = ""
    Public objet As String = ""
    Public uuid As String = ""
    Public contenu As String = ""
    Public id As String = ""
    Public fichier As String = ""
    Public criticite As Integer = 0
    Public typeMessage As String = ""
    Public typeCodeMessage As String = ""
    Public dateMessage As DateTime
    Public date_maj As String = ""
    Public commentaires As String = ""
    Public statut As String = ""
End Class
