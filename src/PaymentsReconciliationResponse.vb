Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' Root of the payments reconciliation reply, and the element name must match exactly. It has the
''' same shape as the claims reply, but with payment elements.
''' </summary>
<SerializableAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute(AnonymousType:=True), XmlRootAttribute("payments-reconciliation-response", [Namespace]:="", IsNullable:=False)> _
Public Class paymentsreconciliationresponse

    ''' <summary>
    ''' Header element of the reply. If the element is absent, XmlSerializer leaves this field
    ''' Nothing, so callers must check it before reading the terminal id or payment date.
    ''' </summary>
    Private paymentsreconciliationField As paymentsreconciliationresponsePaymentsreconciliation

    ''' <summary>
    ''' Payment elements repeat directly under the root with no wrapper. The array is Nothing when
    ''' the reply has none.
    ''' </summary>
    Private paymentField() As paymentsreconciliationresponsePayment

    ''' <summary>
    ''' Totals block of the reply. Its counts and sums are kept exactly as received. Nothing in
    ''' these classes compares them with the payment array, so any cross-check is the caller's job.
    ''' </summary>
    Private checkField As paymentsreconciliationresponseCheck

    <XmlElementAttribute("payments-reconciliation")> _
    Public Property paymentsreconciliation() As paymentsreconciliationresponsePaymentsreconciliation
        Get
            Return Me.paymentsreconciliationField
        End Get
        Set(value As paymentsreconciliationresponsePaymentsreconciliation)
            Me.paymentsreconciliationField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlElement on an array property, with no XmlArray attribute, makes XmlSerializer collect
    ''' each sibling "payment" element into one array item, in document order. Adding XmlArray would
    ''' instead expect a wrapper element, and existing replies would no longer match.
    ''' </summary>
    <XmlElementAttribute("payment")> _
    Public Property payment() As paymentsreconciliationresponsePayment()
        Get
            Return Me.paymentField
        End Get
        Set(value As paymentsreconciliationresponsePayment())
            Me.paymentField = value
        End Set
    End Property

    ''' <summary>
    ''' There is no XmlElement attribute, so the element is matched by the property name.
    ''' </summary>
    Public Property check() As paymentsreconciliationresponseCheck
        Get
            Return Me.checkField
        End Get
        Set(value As paymentsreconciliationresponseCheck)
            Me.checkField = value
        End Set
    End Property
End Class

''' <summary>
''' AnonymousType means this class only describes the content of the payments-reconciliation element
''' and has no XML type name of its own. The other nested classes below are declared the same way.
''' </summary>
<SerializableAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute(AnonymousType:=True)> _
Public Class paymentsreconciliationresponsePaymentsreconciliation

    ''' <summary>
    ''' Stored as text, so the element's content is kept character for character, including any
    ''' letters or leading zeros.
    ''' </summary>
    Private healthpointterminalidField As String

    ''' <summary>
    ''' Parsed as an unsigned 32-bit number. Text with separators or a minus sign, or a value above
    ''' 4294967295, makes deserialization fail. An eight-digit value fits well within the limit.
    ''' </summary>
    Private paymentdateField As UInt32

    <XmlElementAttribute("healthpoint-terminal-id")> _
    Public Property healthpointterminalid() As String
        Get
            Return Me.healthpointterminalidField
        End Get
        Set(value As String)
            Me.healthpointterminalidField = value
        End Set
    End Property

    <XmlElementAttribute("payment-date")> _
    Public Property paymentdate() As UInt32
        Get
            Return Me.paymentdateField
        End Get
        Set(value As UInt32)
            Me.paymentdateField = value
        End Set
    End Property
End Class

''' <summary>
''' Unlike the claims reply, nothing here is reformatted or scaled. Date-times stay plain numbers
''' and amounts stay as received.
''' </summary>
<SerializableAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute(AnonymousType:=True)> _
Public Class paymentsreconciliationresponsePayment

    ''' <summary>
    ''' Date-times are held as ULong, so any separator or non-digit in the text makes
    ''' deserialization fail.
    ''' </summary>
    Private terminaldatetimeField As ULong

    Private settlementdatetimeField As ULong

    Private responsedatetimeField As ULong

    Private transactiondatetimeField As ULong

    ''' <summary>
    ''' Provider and fund identifiers are strings, so non-numeric or zero-padded values pass through
    ''' unchanged.
    ''' </summary>
    Private provideridField As String

    Private privatehealthfundidField As String

    ''' <summary>
    ''' Unlike the amounts, this is a signed Integer. A negative ref-tag deserializes, while text
    ''' outside the Int32 range fails.
    ''' </summary>
    Private reftagField As Integer

    ''' <summary>
    ''' Amounts are unsigned 32-bit integers with no decimal part. A value written as 12.50 fails to
    ''' parse, and a negative value fails too.
    ''' </summary>
    Private totalclaimamountField As UInt32

    Private privatehealthfundtotalbenefitamountField As UInt32

    ''' <summary>
    ''' This code is kept as text, as in the claims reply, so its leading zeros stay.
    ''' </summary>
    Private privatehealthfundresponsecodeField As String

    ''' <summary>
    ''' Value-type fields default to 0 when their element is missing, so an absent payment-amount
    ''' cannot be told apart from an explicit zero. The same holds for every numeric field here.
    ''' </summary>
    Private paymentamountField As UInt32

    Private textField As String

    ''' <summary>
    ''' The BSB and account number are kept as text, so their leading zeros stay.
    ''' </summary>
    Private bsbField As String

    ''' <summary>
    ''' Held as text, like the BSB, so any formatting in the reply is kept. The code does no length
    ''' or digit validation.
    ''' </summary>
    Private accountnumberField As String

    Private paymentreferenceField As String

    ''' <summary>
    ''' The hyphenated names in these attributes must equal the reply's element names exactly, since
    ''' XmlSerializer matches case-sensitively. An unmatched element is skipped rather than
    ''' rejected, so a misspelt name silently leaves the field at its default.
    ''' </summary>
    <XmlElementAttribute("terminal-date-time")> _
    Public Property terminaldatetime() As ULong
        Get
            Return Me.terminaldatetimeField
        End Get
        Set(value As ULong)
            Me.terminaldatetimeField = value
        End Set
    End Property

    <XmlElementAttribute("settlement-date-time")> _
    Public Property settlementdatetime() As ULong
        Get
            Return Me.settlementdatetimeField
        End Get
        Set(value As ULong)
            Me.settlementdatetimeField = value
        End Set
    End Property

    <XmlElementAttribute("response-date-time")> _
    Public Property responsedatetime() As ULong
        Get
            Return Me.responsedatetimeField
        End Get
        Set(value As ULong)
            Me.responsedatetimeField = value
        End Set
    End Property

    <XmlElementAttribute("transaction-date-time")> _
    Public Property transactiondatetime() As ULong
        Get
            Return Me.transactiondatetimeField
        End Get
        Set(value As ULong)
            Me.transactiondatetimeField = value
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

    <XmlElementAttribute("total-claim-amount")> _
    Public Property totalclaimamount() As UInt32
        Get
            Return Me.totalclaimamountField
        End Get
        Set(value As UInt32)
            Me.totalclaimamountField = value
        End Set
    End Property

    <XmlElementAttribute("private-health-fund-total-benefit-amount")> _
    Public Property privatehealthfundtotalbenefitamount() As UInt32
        Get
            Return Me.privatehealthfundtotalbenefitamountField
        End Get
        Set(value As UInt32)
            Me.privatehealthfundtotalbenefitamountField = value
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

    <XmlElementAttribute("payment-amount")> _
    Public Property paymentamount() As UInt32
        Get
            Return Me.paymentamountField
        End Get
        Set(value As UInt32)
            Me.paymentamountField = value
        End Set
    End Property

    ''' <summary>
    ''' With no XmlElement attribute, the element name comes from the property name, so this reads
    ''' an element called "text". Renaming the property would change which element it binds to.
    ''' </summary>
    Public Property text() As String
        Get
            Return Me.textField
        End Get
        Set(value As String)
            Me.textField = value
        End Set
    End Property

    ''' <summary>
    ''' Bound by property name to an element called "bsb", so the property name itself is part of
    ''' the XML contract.
    ''' </summary>
    Public Property bsb() As String
        Get
            Return Me.bsbField
        End Get
        Set(value As String)
            Me.bsbField = value
        End Set
    End Property

    <XmlElementAttribute("account-number")> _
    Public Property accountnumber() As String
        Get
            Return Me.accountnumberField
        End Get
        Set(value As String)
            Me.accountnumberField = value
        End Set
    End Property

    ''' <summary>
    ''' A string, so references containing letters, spaces or leading zeros round-trip as sent.
    ''' </summary>
    <XmlElementAttribute("payment-reference")> _
    Public Property paymentreference() As String
        Get
            Return Me.paymentreferenceField
        End Get
        Set(value As String)
            Me.paymentreferenceField = value
        End Set
    End Property
End Class

<SerializableAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute(AnonymousType:=True)> _
Public Class paymentsreconciliationresponseCheck

    ''' <summary>
    ''' The check totals are unsigned 32-bit values. A count or sum above 4294967295 in the reply
    ''' makes deserialization fail rather than wrap around.
    ''' </summary>
    Private totalnumberpaymentsField As UInt32

    Private sumpaymentamountField As UInt32

    Private sumclaimamountField As UInt32

    <XmlElementAttribute("total-number-payments")> _
    Public Property totalnumberpayments() As UInt32
        Get
            Return Me.totalnumberpaymentsField
        End Get
        Set(value As UInt32)
            Me.totalnumberpaymentsField = value
        End Set
    End Property

    ''' <summary>
    ''' Sums are taken from the reply as given, in the same units as the payment amounts. Nothing
    ''' here recomputes them from the payment array, so a mismatch only shows if the caller adds up
    ''' the payments.
    ''' </summary>
    <XmlElementAttribute("sum-payment-amount")> _
    Public Property sumpaymentamount() As UInt32
        Get
            Return Me.sumpaymentamountField
        End Get
        Set(value As UInt32)
            Me.sumpaymentamountField = value
        End Set
    End Property

    ''' <summary>
    ''' This total sits alongside the per-payment total-claim-amount values. Nothing in these
    ''' classes checks it against their sum or against sum-payment-amount.
    ''' </summary>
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
