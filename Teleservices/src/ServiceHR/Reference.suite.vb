Option Strict On
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace ServiceHR

    ' The rest of the HRi (patient's care history) answer, as the history screens read it.

    Public Enum type_carteCPS
        ''' <summary>
        ''' XmlSerializer accepts only "0" to "3" here; any other text in the answer makes
        ''' deserialization throw.
        ''' </summary>
        <XmlEnum("0")> Item0
        <XmlEnum("1")> Item1
        <XmlEnum("2")> Item2
        <XmlEnum("3")> Item3
    End Enum

    <XmlType([Namespace]:="http://www.InterRegimes.fr/namespace/EXP/0/0")>
    Public Class type_codeLibelle
        ''' <summary>
        ''' One element can give its code and label as the V/L attributes, as the Code/Libelle child
        ''' elements, or as text in Value. Whichever forms are absent stay Nothing.
        ''' </summary>
        <XmlAttribute()> Public V As String
        <XmlAttribute()> Public L As String
        Public Code As String
        Public Libelle As String
        <XmlText()> Public Value As String
    End Class

    <XmlType([Namespace]:="http://www.InterRegimes.fr/namespace/EXP/0/0")>
    Public Class type_periode
        ''' <summary>
        ''' These are value types, so when Debut or Fin is missing from the answer the field stays
        ''' Date.MinValue rather than Nothing.
        ''' </summary>
        Public Debut As Date
        Public Fin As Date
    End Class

    ''' <summary>
    ''' AnonymousType marks this as the unnamed complex type nested in its parent element, not a
    ''' named schema type.
    ''' </summary>
    <XmlType(AnonymousType:=True, [Namespace]:="http://www.InterRegimes.fr/namespace/EXP/0/0")>
    Public Class CURMEDContexteMAServiceFacture
        Public Risque As type_codeLibelle
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:="http://www.InterRegimes.fr/namespace/EXP/0/0")>
    Public Class CURMEDContexteMAExecutionPrestationFacturee
        ''' <summary>
        ''' The brackets are needed because Date is a Visual Basic keyword; XmlElement keeps the
        ''' element name "Date".
        ''' </summary>
        <XmlElement("Date")> Public [Date] As Date
        Public Nature As CURMEDContexteMAExecutionPrestationFactureeNature
        ''' <summary>
        ''' XmlElement on an array reads repeated DetailDePrestation elements directly inside the
        ''' parent, with no wrapper element. When none are present the field stays Nothing.
        ''' </summary>
        <XmlElement("DetailDePrestation")> Public DetailDePrestation As CURMEDContexteMAExecutionPrestationFactureeDetailDePrestation()
        Public Exoneration As type_codeLibelle
        Public Risque As type_codeLibelle
        ''' <summary>
        ''' When Coefficient or Quantite is missing, the field reads as 0.
        ''' </summary>
        Public Coefficient As Decimal
        Public Quantite As Decimal
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:="http://www.InterRegimes.fr/namespace/EXP/0/0")>
    Public Class CURMEDContexteMAExecutionActeFacture
        <XmlElement("Date")> Public [Date] As Date
        Public Acte As type_codeLibelle
        Public Exoneration As type_codeLibelle
        Public Risque As type_codeLibelle
        Public Quantite As Decimal
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:="http://www.InterRegimes.fr/namespace/EXP/0/0")>
    Public Class CURMEDContexteMAExecution
        Public Cadre As type_codeLibelle
        Public Executant As CURMEDContexteMAExecutionExecutant
        <XmlElement("ActeFacture")> Public ActeFacture As CURMEDContexteMAExecutionActeFacture()
        <XmlElement("PrestationFacturee")> Public PrestationFacturee As CURMEDContexteMAExecutionPrestationFacturee()
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:="http://www.InterRegimes.fr/namespace/EXP/0/0")>
    Public Class CURMEDContexteMA
        Public Nature As type_codeLibelle
        Public ServiceFacture As CURMEDContexteMAServiceFacture
        Public Hospitalisation As type_periode
        Public ArretDeTravail As type_periode
        <XmlElement("Execution")> Public Execution As CURMEDContexteMAExecution()
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:="http://www.InterRegimes.fr/namespace/EXP/0/0")>
    Public Class CURMED
        <XmlElement("ContexteMA")> Public ContexteMA As CURMEDContexteMA()
    End Class

    ''' <summary>
    ''' XmlRoot makes consulterHRResponse in the EXP namespace the element this class is read from.
    ''' </summary>
    <XmlType([Namespace]:="http://www.InterRegimes.fr/namespace/EXP/0/0"), XmlRoot("consulterHRResponse", [Namespace]:="http://www.InterRegimes.fr/namespace/EXP/0/0")>
    Public Class type_consulterHRResponse
        Public CURMED As CURMED
    End Class

End Namespace
