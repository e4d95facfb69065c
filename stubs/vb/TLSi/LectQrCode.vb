' Stand-in for TLSi_AssertionLibrary2.LectQrCode (TLSi_AssertionLibrary2.dll, which can't be had here): the
' QR code / bar code reader (a serial-port reader or a scanner typing into frmLectQrCode). No reader is
' present here: no port opens, and no scan is decoded, so no prescription id or identity arrives.
Imports System.IO.Ports

Namespace TLSi_AssertionLibrary2

    Public Class LectQrCode

        Public Enum typeLecture
            qrcodes
            QrCode
            QrCodeB64
            QRCodePartiel
            QRCodeCB
            ID_PRESC
            Moniteur
        End Enum

        ''' <summary>What a French identity card's code holds.</summary>
        Public Class InfosCarteIdentiteClass
            Public ins As String = ""
            Public insOID As String = ""
            Public genre As String = ""
            Public dateDeNaissance As Date? = Nothing
            Public lieuNaissance As String = ""
            Public nomFamille As String = ""
            Public nomUtilise As String = ""
            Public prenom As String = ""
            Public prenoms As String = ""
        End Class

        Public Shared lectQrCode_Instance As LectQrCode
        ''' <summary>How many times the reading window was shown.</summary>
        Public Shared CompteurAffichages As Integer = 0

        Public type As typeLecture = typeLecture.qrcodes
        Public cip As String = ""
        Public rpps As String = ""
        Public idPresc As String = ""
        Public messageErreur As String = ""
        ''' <summary>The serial port of the reader: Nothing, as no reader is present.</summary>
        Public port As SerialPort = Nothing

        ' What to call back when a scan is read (the caller's own callback delegates).
        Public majIdPrescAPCV As [Delegate] = Nothing
        Public majIdPrescAMC As [Delegate] = Nothing
        Public majIdPrescIdentite As [Delegate] = Nothing
        Public majIdPresc As [Delegate] = Nothing
        Public majIdPrescGeneric As [Delegate] = Nothing
        Public rafraichirLecteursSeries As [Delegate] = Nothing

        Private rafraichirImage As Action = Nothing

        ''' <summary>Remembers what to call when the reader's state changes; no reader is found to watch.</summary>
        Public Sub InitialiserGestionQrCode(ByVal rafraichirImageQrCode As Action)
            rafraichirImage = rafraichirImageQrCode
        End Sub

        ''' <summary>Would open the reader's serial port; no reader is present, so the port stays closed.</summary>
        Public Sub EcouterLecteurQrCode(ByVal typeLect As typeLecture)
            type = typeLect
        End Sub

        ''' <summary>Would decode a scanned text; without the decoder nothing is read from it.</summary>
        Public Sub LireTexteQrCode(ByVal texte As String, ByVal texteBrut As String)
            idPresc = ""
            messageErreur = "Lecture du code impossible : aucun lecteur de QR code disponible."
        End Sub

        ''' <summary>The scanner's text as typed; no keyboard translation is known here.</summary>
        Public Shared Function traduireCodeBarre(ByVal texte As String) As String
            Return texte
        End Function
    End Class

End Namespace
