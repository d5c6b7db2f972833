Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' Root of the payments reconciliation reply, and the element name must match exactly. It has the
''' same shape as the claims reply, but with payment elements.
''' </summary>
<SerializableAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute(AnonymousType:=True), XmlRootAttribute("payments-reconciliation-response", [Namespace]:="", IsNullable:=False)> _
Public Class paymentsreconciliationresponse

    Private paymentsreconciliationField As paymentsreconciliationresponsePaymentsreconciliation

    ''' <summary>
    ''' Payment elements repeat directly under the root with no wrapper. The array is Nothing when
    ''' the reply has none.
    ''' </summary>
    Private paymentField() As paymentsreconciliationresponsePayment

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

<SerializableAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute(AnonymousType:=True)> _
Public Class paymentsreconciliationresponsePaymentsreconciliation

    Private healthpointterminalidField As String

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

    Private provideridField As String

    Private privatehealthfundidField As String

    ''' <summary>
    ''' This is a Byte here but an Integer in the claims reply, so a ref-tag above 255 fails only in
    ''' this reply.
    ''' </summary>
    Private reftagField As Byte

    ''' <summary>
    ''' UShort amounts cap at 65535, and a larger value fails deserialization of the whole reply.
    ''' </summary>
    Private totalclaimamountField As UShort

    Private privatehealthfundtotalbenefitamountField As UShort

    ''' <summary>
    ''' This is parsed as a number here, while the claims reply keeps this code as text. A
    ''' non-numeric code fails here, and leading zeros are not kept.
    ''' </summary>
    Private privatehealthfundresponsecodeField As Byte

    Private paymentamountField As UShort

    Private textField As String

    ''' <summary>
    ''' The BSB and account number are stored as numbers, so leading zeros in the received text are
    ''' not kept. Writing them out gives fewer digits than were read.
    ''' </summary>
    Private bsbField As UInt32

    Private accountnumberField As UInt32

    Private paymentreferenceField As String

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
    Public Property reftag() As Byte
        Get
            Return Me.reftagField
        End Get
        Set(value As Byte)
            Me.reftagField = value
        End Set
    End Property

    <XmlElementAttribute("total-claim-amount")> _
    Public Property totalclaimamount() As UShort
        Get
            Return Me.totalclaimamountField
        End Get
        Set(value As UShort)
            Me.totalclaimamountField = value
        End Set
    End Property

    <XmlElementAttribute("private-health-fund-total-benefit-amount")> _
    Public Property privatehealthfundtotalbenefitamount() As UShort
        Get
            Return Me.privatehealthfundtotalbenefitamountField
        End Get
        Set(value As UShort)
            Me.privatehealthfundtotalbenefitamountField = value
        End Set
    End Property

    <XmlElementAttribute("private-health-fund-response-code")> _
    Public Property privatehealthfundresponsecode() As Byte
        Get
            Return Me.privatehealthfundresponsecodeField
        End Get
        Set(value As Byte)
            Me.privatehealthfundresponsecodeField = value
        End Set
    End Property

    <XmlElementAttribute("payment-amount")> _
    Public Property paymentamount() As UShort
        Get
            Return Me.paymentamountField
        End Get
        Set(value As UShort)
            Me.paymentamountField = value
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

    Public Property bsb() As UInt32
        Get
            Return Me.bsbField
        End Get
        Set(value As UInt32)
            Me.bsbField = value
        End Set
    End Property

    <XmlElementAttribute("account-number")> _
    Public Property accountnumber() As UInt32
        Get
            Return Me.accountnumberField
        End Get
        Set(value As UInt32)
            Me.accountnumberField = value
        End Set
    End Property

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
    ''' This is a Byte, so more than 255 payments fails deserialization.
    ''' </summary>
    Private totalnumberpaymentsField As Byte

    ''' <summary>
    ''' These sums share the UShort limit of 65535 with the per-payment amounts.
    ''' </summary>
    Private sumpaymentamountField As UShort

    Private sumclaimamountField As UShort

    <XmlElementAttribute("total-number-payments")> _
    Public Property totalnumberpayments() As Byte
        Get
            Return Me.totalnumberpaymentsField
        End Get
        Set(value As Byte)
            Me.totalnumberpaymentsField = value
        End Set
    End Property

    <XmlElementAttribute("sum-payment-amount")> _
    Public Property sumpaymentamount() As UShort
        Get
            Return Me.sumpaymentamountField
        End Get
        Set(value As UShort)
            Me.sumpaymentamountField = value
        End Set
    End Property

    <XmlElementAttribute("sum-claim-amount")> _
    Public Property sumclaimamount() As UShort
        Get
            Return Me.sumclaimamountField
        End Get
        Set(value As UShort)
            Me.sumclaimamountField = value
        End Set
    End Property
End Class
