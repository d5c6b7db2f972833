' Stand-in for the DevExpress WinForms controls: shared settings (formats, appearance, enums) and
' the field reader, handing the work on to Windows Forms.
Imports System.Reflection

Namespace DevExpress.Utils
    Public Enum FormatType
        None
        Numeric
        DateTime
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum ToolTipIconType
        None
        Information
    End Enum

    Public Class FormatInfo
        Public Property FormatString As String = ""
        Public Property FormatType As FormatType
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
    End Class

    Public Class AppearanceObject
        Public Property Font As Font
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum

    Friend Module FieldReader
        ' Reads a property path such as "Appointment.AppointmentGUID"; Nothing along the way gives Nothing.
        Friend Function GetFieldValue(row As Object, path As String) As Object
            For Each part In path.Split("."c)
                If row Is Nothing Then Return Nothing
                row = row.GetType().GetProperty(part).GetValue(row, Nothing)
            Next
            Return row
        End Function
    End Module
End Namespace
