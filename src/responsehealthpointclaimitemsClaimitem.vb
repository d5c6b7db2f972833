' Describes one claim item of a response for XmlSerializer, carrying the request item's fields
' plus a rebate amount and a response code for that item. All values, amounts included, are
' strings stored exactly as parsed. Any numeric conversion or scaling is left to code reading
' these properties.
Imports System.ComponentModel
Imports System.Xml.Serialization

<SerializableAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute(AnonymousType:=True)> _
Public Class responsehealthpointclaimitemsClaimitem

    ''' <summary>
    ''' Both amounts stay as text; unlike the reconciliation claim, nothing here divides them by
    ''' 100, so their scale is whatever the element carries.
    ''' </summary>
    Private claimamountField As String

    Private rebateamountField As String

    Private servicecodeField As String

    Private descriptionField As String

    Private servicereferenceField As String

    Private patientidField As String

    Private servicedateField As String

    Private responsecodeField As String

    <XmlElementAttribute("claim-amount")> _
    Public Property claimamount() As String
        Get
            Return Me.claimamountField
        End Get
        Set(value As String)
            Me.claimamountField = value
        End Set
    End Property

    <XmlElementAttribute("rebate-amount")> _
    Public Property rebateamount() As String
        Get
            Return Me.rebateamountField
        End Get
        Set(value As String)
            Me.rebateamountField = value
        End Set
    End Property

    <XmlElementAttribute("service-code")> _
    Public Property servicecode() As String
        Get
            Return Me.servicecodeField
        End Get
        Set(value As String)
            Me.servicecodeField = value
        End Set
    End Property

    ''' <summary>
    ''' With no XmlElement attribute this maps to an element named description. Serialization
    ''' follows declaration order, so it is written between service-code and service-reference,
    ''' unlike in the request item where it comes last.
    ''' </summary>
    Public Property description() As String
        Get
            Return Me.descriptionField
        End Get
        Set(value As String)
            Me.descriptionField = value
        End Set
    End Property

    <XmlElementAttribute("service-reference")> _
    Public Property servicereference() As String
        Get
            Return Me.servicereferenceField
        End Get
        Set(value As String)
            Me.servicereferenceField = value
        End Set
    End Property

    <XmlElementAttribute("patient-id")> _
    Public Property patientid() As String
        Get
            Return Me.patientidField
        End Get
        Set(value As String)
            Me.patientidField = value
        End Set
    End Property

    <XmlElementAttribute("service-date")> _
    Public Property servicedate() As String
        Get
            Return Me.servicedateField
        End Get
        Set(value As String)
            Me.servicedateField = value
        End Set
    End Property

    ''' <summary>
    ''' A per-item code kept as raw text, held apart from the fund-level response code on the
    ''' reconciliation claim.
    ''' </summary>
    <XmlElementAttribute("response-code")> _
    Public Property responsecode() As String
        Get
            Return Me.responsecodeField
        End Get
        Set(value As String)
            Me.responsecodeField = value
        End Set
    End Property
End Class
