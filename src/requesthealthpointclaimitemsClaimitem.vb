' Describes one claim item of a request for XmlSerializer. Every value is carried as a string and
' stored exactly as assigned, because none of the setters transform their input.
Imports System.ComponentModel
Imports System.Xml.Serialization

<SerializableAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute(AnonymousType:=True)> _
Public Class requesthealthpointclaimitemsClaimitem

    ''' <summary>
    ''' The amount is kept as text with no numeric check or scaling, unlike the Decimal amounts of
    ''' the reconciliation claim, whose setters divide by 100.
    ''' </summary>
    Private claimamountField As String

    Private servicecodeField As String

    Private servicereferenceField As String

    Private patientidField As String

    Private servicedateField As String

    Private descriptionField As String

    <XmlElementAttribute("claim-amount")> _
    Public Property claimamount() As String
        Get
            Return Me.claimamountField
        End Get
        Set(value As String)
            Me.claimamountField = value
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

    ''' <summary>
    ''' A plain string; it is not reformatted the way the reconciliation timestamps are.
    ''' </summary>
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
    ''' With no XmlElement attribute this maps to an element named description; on serialization it
    ''' is written last, after service-date, following declaration order.
    ''' </summary>
    Public Property description() As String
        Get
            Return Me.descriptionField
        End Get
        Set(value As String)
            Me.descriptionField = value
        End Set
    End Property
End Class
