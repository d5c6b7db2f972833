' Maps the claims-reconciliation-response XML document onto plain classes for XmlSerializer. A
' root object holds one reconciliation header, a repeated list of claims and one check block of
' totals. Deserializing fills these through the property setters, and two kinds of claim setters
' change the incoming text on the way in. The four claim timestamps are reformatted from a compact
' fourteen-character form into a dashed and coloned one, and the two claim amounts are divided by
' 100. Header and check values are stored exactly as parsed.
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' The root element name is fixed with an empty namespace, so the incoming document must use an
''' unqualified claims-reconciliation-response root element.
''' </summary>
<SerializableAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute(AnonymousType:=True), XmlRootAttribute("claims-reconciliation-response", [Namespace]:="", IsNullable:=False)> _
Public Class claimsreconciliationresponse

    Private claimsreconciliationField As claimsreconciliationresponseClaimsreconciliation

    ''' <summary>
    ''' XmlElement on an array property makes each claim a sibling element named claim directly
    ''' under the root, with no wrapping list element.
    ''' </summary>
    Private claimField() As claimsreconciliationresponseClaim

    Private checkField As claimsreconciliationresponseCheck

    <XmlElementAttribute("claims-reconciliation")> _
    Public Property claimsreconciliation() As claimsreconciliationresponseClaimsreconciliation
        Get
            Return Me.claimsreconciliationField
        End Get
        Set(value As claimsreconciliationresponseClaimsreconciliation)
            Me.claimsreconciliationField = value
        End Set
    End Property

    <XmlElementAttribute("claim")> _
    Public Property claim() As claimsreconciliationresponseClaim()
        Get
            Return Me.claimField
        End Get
        Set(value As claimsreconciliationresponseClaim())
            Me.claimField = value
        End Set
    End Property

    ''' <summary>
    ''' With no XmlElement attribute the serializer uses the property name, so the element must be
    ''' spelled check exactly.
    ''' </summary>
    Public Property check() As claimsreconciliationresponseCheck
        Get
            Return Me.checkField
        End Get
        Set(value As claimsreconciliationresponseCheck)
            Me.checkField = value
        End Set
    End Property
End Class

''' <summary>
''' As an anonymous type this is treated as the inline content of the claims-reconciliation element
''' rather than a named schema type; the claim and check classes work the same way.
''' </summary>
<SerializableAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute(AnonymousType:=True)> _
Public Class claimsreconciliationresponseClaimsreconciliation

    ''' <summary>
    ''' Stored as the raw element text, with no trimming or format check.
    ''' </summary>
    Private healthpointterminalidField As String

    ''' <summary>
    ''' Read as an unsigned integer, so the element text must be digits only; no reformatting is
    ''' applied here, unlike the claim timestamps.
    ''' </summary>
    Private claimdateField As UInt32

    <XmlElementAttribute("healthpoint-terminal-id")> _
    Public Property healthpointterminalid() As String
        Get
            Return Me.healthpointterminalidField
        End Get
        Set(value As String)
            Me.healthpointterminalidField = value
        End Set
    End Property

    <XmlElementAttribute("claim-date")> _
    Public Property claimdate() As UInt32
        Get
            Return Me.claimdateField
        End Get
        Set(value As UInt32)
            Me.claimdateField = value
        End Set
    End Property
End Class

<SerializableAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute(AnonymousType:=True)> _
Public Class claimsreconciliationresponseClaim

    ''' <summary>
    ''' The timestamp fields hold the display form built by GetDateString, not the raw element text.
    ''' </summary>
    Private terminaldatetimeField As String

    Private settlementdatetimeField As String

    Private responsedatetimeField As String

    Private transactiondatetimeField As String

    Private provideridField As String

    Private privatehealthfundidField As String

    ''' <summary>
    ''' Parsed as a signed 32-bit integer; non-numeric text makes deserialization fail.
    ''' </summary>
    Private reftagField As Integer

    Private statusField As String

    ''' <summary>
    ''' Decimal keeps the divided amounts exact to the cent, with no binary floating-point rounding.
    ''' </summary>
    Private totalclaimamountField As Decimal

    Private privatehealthfundtotalbenefitamountField As Decimal

    Private privatehealthfundresponsecodeField As String

    Private textField As String

    ''' <summary>
    ''' All four timestamp setters pass through GetDateString, so after any assignment the stored
    ''' value is either an empty string or the reformatted form, never Nothing.
    ''' </summary>
    <XmlElementAttribute("terminal-date-time")> _
    Public Property terminaldatetime() As String
        Get
            Return Me.terminaldatetimeField
        End Get
        Set(value As String)
            Me.terminaldatetimeField = GetDateString(value)
        End Set
    End Property

    <XmlElementAttribute("settlement-date-time")> _
    Public Property settlementdatetime() As String
        Get
            Return Me.settlementdatetimeField
        End Get
        Set(value As String)
            Me.settlementdatetimeField = GetDateString(value)
        End Set
    End Property

    <XmlElementAttribute("response-date-time")> _
    Public Property responsedatetime() As String
        Get
            Return Me.responsedatetimeField
        End Get
        Set(value As String)
            Me.responsedatetimeField = GetDateString(value)
        End Set
    End Property

    <XmlElementAttribute("transaction-date-time")> _
    Public Property transactiondatetime() As String
        Get
            Return Me.transactiondatetimeField
        End Get
        Set(value As String)
            Me.transactiondatetimeField = GetDateString(value)
        End Set
    End Property

    <XmlElementAttribute("provider-id")> _
    Public Property providerid() As String
        Get
            Return Me.provideridField
        End Get
        Set(value As String)
            Me.provideridField = value
        End Set
    End Property

    <XmlElementAttribute("private-health-fund-id")> _
    Public Property privatehealthfundid() As String
        Get
            Return Me.privatehealthfundidField
        End Get
        Set(value As String)
            Me.privatehealthfundidField = value
        End Set
    End Property

    <XmlElementAttribute("ref-tag")> _
    Public Property reftag() As Integer
        Get
            Return Me.reftagField
        End Get
        Set(value As Integer)
            Me.reftagField = value
        End Set
    End Property

    ''' <summary>
    ''' status and text have no XmlElement attribute and so map to elements with those same
    ''' lowercase names.
    ''' </summary>
    Public Property status() As String
        Get
            Return Me.statusField
        End Get
        Set(value As String)
            Me.statusField = value
        End Set
    End Property

    <XmlElementAttribute("total-claim-amount")> _
    Public Property totalclaimamount() As Decimal
        Get
            Return Me.totalclaimamountField
        End Get
        Set(value As Decimal)
            ' Every assignment divides by 100, so an element value of 5000 is stored as 50;
            ' assigning a value that is already in whole units divides it again.
            Me.totalclaimamountField = value / 100
        End Set
    End Property

    <XmlElementAttribute("private-health-fund-total-benefit-amount")> _
    Public Property privatehealthfundtotalbenefitamount() As Decimal
        Get
            Return Me.privatehealthfundtotalbenefitamountField
        End Get
        Set(value As Decimal)
            ' Kept as Decimal like the claim amount, so 12345 is stored as 123.45.
            Me.privatehealthfundtotalbenefitamountField = value / 100
        End Set
    End Property

    <XmlElementAttribute("private-health-fund-response-code")> _
    Public Property privatehealthfundresponsecode() As String
        Get
            Return Me.privatehealthfundresponsecodeField
        End Get
        Set(value As String)
            Me.privatehealthfundresponsecodeField = value
        End Set
    End Property

    Public Property text() As String
        Get
            Return Me.textField
        End Get
        Set(value As String)
            Me.textField = value
        End Set
    End Property

    ''' <summary>
    ''' Takes characters 0–3, 4–5 and 6–7 joined by dashes, then 8–9, 10–11 and 12–13 joined by
    ''' colons, so "AAAABBCCDDEEFF" becomes "AAAA-BB-CC DD:EE:FF"; anything past the fourteenth
    ''' character is dropped.
    ''' </summary>
    Private Function GetDateString(dateval As String) As String

        Dim output As String = ""

        ' Null, empty or whitespace input yields an empty string. Any other input shorter than
        ' fourteen characters makes Substring throw ArgumentOutOfRangeException. A value already
        ' in the dashed form is sliced again into a different string.
        If Not String.IsNullOrWhiteSpace(dateval) Then
            output = dateval.Substring(0, 4) & "-" & dateval.Substring(4, 2) & "-" & dateval.Substring(6, 2) & " " & _
                                dateval.Substring(8, 2) & ":" & dateval.Substring(10, 2) & ":" & dateval.Substring(12, 2)
            Return output
        Else
            Return output
        End If


    End Function
End Class

''' <summary>
''' Holds batch totals kept as parsed unsigned integers, without the division by 100 that the claim
''' amounts receive, so these sums and the claim amounts are on different scales once deserialized.
''' </summary>
<SerializableAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute(AnonymousType:=True)> _
Public Class claimsreconciliationresponseCheck

    Private totalnumberclaimsField As UInt32

    Private sumbenefitamountField As UInt32

    Private sumclaimamountField As UInt32

    <XmlElementAttribute("total-number-claims")> _
    Public Property totalnumberclaims() As UInt32
        Get
            Return Me.totalnumberclaimsField
        End Get
        Set(value As UInt32)
            Me.totalnumberclaimsField = value
        End Set
    End Property

    ''' <summary>
    ''' Unsigned, so a negative total in the document makes deserialization fail.
    ''' </summary>
    <XmlElementAttribute("sum-benefit-amount")> _
    Public Property sumbenefitamount() As UInt32
        Get
            Return Me.sumbenefitamountField
        End Get
        Set(value As UInt32)
            Me.sumbenefitamountField = value
        End Set
    End Property

    <XmlElementAttribute("sum-claim-amount")> _
    Public Property sumclaimamount() As UInt32
        Get
            Return Me.sumclaimamountField
        End Get
        Set(value As UInt32)
            Me.sumclaimamountField = value
        End Set
    End Property
End Class
