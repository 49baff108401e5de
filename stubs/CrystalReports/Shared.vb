' Stands in for CrystalDecisions.Shared (Crystal Reports runtime): parameter fields and values,
' export options and the request context that the generated report classes name.
Imports System.Collections
Imports System.Globalization
Imports System.Text

Namespace CrystalDecisions.[Shared]

    ''' <summary>A report parameter: its name and the values currently given to it.</summary>
    Public Interface IParameterField
        Property ParameterFieldName As String
        ReadOnly Property CurrentValues As ParameterValues
    End Interface

    Public Class ParameterField
        Implements IParameterField

        Private ReadOnly m_values As New ParameterValues()

        Public Property ParameterFieldName As String Implements IParameterField.ParameterFieldName

        Public ReadOnly Property CurrentValues As ParameterValues Implements IParameterField.CurrentValues
            Get
                Return m_values
            End Get
        End Property

        ''' <summary>The current values as text, several values joined by ", ".</summary>
        Public Overrides Function ToString() As String
            Dim parts As New List(Of String)
            For Each v As ParameterValue In m_values
                parts.Add(v.ToString())
            Next
            Return String.Join(", ", parts)
        End Function
    End Class

    ''' <summary>Parameter fields, looked up by position or by name (case-insensitive).</summary>
    Public Class ParameterFields
        Inherits CollectionBase

        Default Public ReadOnly Property Item(index As Integer) As ParameterField
            Get
                Return DirectCast(List(index), ParameterField)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As ParameterField
            Get
                For Each f As ParameterField In List
                    If String.Equals(f.ParameterFieldName, name, StringComparison.OrdinalIgnoreCase) Then Return f
                Next
                Return Nothing
            End Get
        End Property

        Public Function Add(field As ParameterField) As Integer
            Return List.Add(field)
        End Function
    End Class

    Public MustInherit Class ParameterValue
    End Class

    Public Class ParameterDiscreteValue
        Inherits ParameterValue

        Public Property Value As Object

        Public Overrides Function ToString() As String
            If Value Is Nothing OrElse TypeOf Value Is DBNull Then Return ""
            If TypeOf Value Is Date Then
                Dim d = DirectCast(Value, Date)
                If d.TimeOfDay = TimeSpan.Zero Then Return d.ToString("d", CultureInfo.CurrentCulture)
            End If
            Return Convert.ToString(Value, CultureInfo.CurrentCulture)
        End Function
    End Class

    Public Class ParameterValues
        Inherits CollectionBase

        Default Public ReadOnly Property Item(index As Integer) As ParameterValue
            Get
                Return DirectCast(List(index), ParameterValue)
            End Get
        End Property

        Public Function Add(value As ParameterValue) As Integer
            Return List.Add(value)
        End Function
    End Class

    ''' <summary>Formats a report can be written out in; this stand-in writes all of them as text.</summary>
    Public Enum ExportFormatType
        NoFormat = 0
        PortableDocFormat = 5
        Text = 8
        CharacterSeparatedValues = 9
    End Enum

    ''' <summary>Where and how a report is written out.</summary>
    Public Class ExportOptions
        Public Property ExportFormatType As ExportFormatType
        Public Property DiskFileName As String
    End Class

    ''' <summary>The request a cached report is asked for (no members are read by the callers).</summary>
    Public Class RequestContext
    End Class

End Namespace
