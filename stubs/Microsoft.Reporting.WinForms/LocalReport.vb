' Stand-in for Microsoft.Reporting.WinForms.LocalReport, ReportParameter, ReportParameterInfo(Collection)
' and the exception for an undeclared parameter, which NuGet does not serve here. It holds only the
' members this project's callers use, plus GetParameters to read what a viewer received. The .rdlc
' named by ReportEmbeddedResource is read only for its declared ReportParameters; like the real
' control, SetParameters refuses a parameter the report does not declare. A missing report takes
' any parameter (RefreshReport then says the report was not found).
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Linq
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Xml.Linq

Namespace Microsoft.Reporting.WinForms

    Public Class LocalReport
        Private _resource As String
        Private _owner As Assembly
        Private _declared As List(Of String)   ' Nothing until loaded; stays Nothing when the report is missing
        Private _loaded As Boolean
        Private ReadOnly _values As New Dictionary(Of String, List(Of String))
        Private ReadOnly _order As New List(Of String)

        Public Property EnableExternalImages As Boolean

        Public Property ReportEmbeddedResource As String
            Get
                Return _resource
            End Get
            <MethodImpl(MethodImplOptions.NoInlining)>
            Set(value As String)
                _resource = value
                _owner = Assembly.GetCallingAssembly()
                _loaded = False
                _declared = Nothing
            End Set
        End Property

        Friend ReadOnly Property ReportFound As Boolean
            Get
                Load()
                Return _declared IsNot Nothing
            End Get
        End Property

        Public Sub SetParameters(parameter As ReportParameter)
            Load()
            Dim name = parameter?.Name
            If _declared IsNot Nothing AndAlso (name Is Nothing OrElse Not _declared.Contains(name)) Then
                Throw New LocalProcessingException("The report parameter '" & name & "' is not declared in report '" & _resource & "'.")
            End If
            If name Is Nothing Then Return
            If Not _order.Contains(name) Then _order.Add(name)
            _values(name) = New List(Of String)(parameter.Values)
        End Sub

        ''' <summary>The report's declared parameters (or, with no report, those set), with their current values.</summary>
        Public Function GetParameters() As ReportParameterInfoCollection
            Load()
            Dim names = If(_declared, _order)
            Return New ReportParameterInfoCollection(names.Select(Function(n) New ReportParameterInfo(n, If(_values.ContainsKey(n), _values(n), New List(Of String)))).ToList())
        End Function

        Private Sub Load()
            If _loaded Then Return
            _loaded = True
            If String.IsNullOrEmpty(_resource) Then Return
            Dim candidates = New Assembly() {_owner}.Concat(AppDomain.CurrentDomain.GetAssemblies())
            For Each asm In candidates
                If asm Is Nothing OrElse asm.IsDynamic Then Continue For
                Dim stream As IO.Stream = Nothing
                Try
                    stream = asm.GetManifestResourceStream(_resource)
                Catch ex As Exception
                End Try
                If stream Is Nothing Then Continue For
                Using stream
                    Dim doc = XDocument.Load(stream)
                    _declared = doc.Descendants().Where(Function(x) x.Name.LocalName = "ReportParameter").
                        Select(Function(x) CStr(x.Attribute("Name"))).Where(Function(n) n IsNot Nothing).ToList()
                End Using
                Return
            Next
        End Sub
    End Class

    Public Class ReportParameter
        Public Sub New()
        End Sub

        Public Sub New(name As String, value As String)
            Me.Name = name
            Values.Add(value)
        End Sub

        Public Property Name As String
        Public ReadOnly Property Values As New List(Of String)
    End Class

    Public Class ReportParameterInfo
        Friend Sub New(name As String, values As IList(Of String))
            Me.Name = name
            Me.Values = New ReadOnlyCollection(Of String)(values.ToList())
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Values As IList(Of String)
    End Class

    Public Class ReportParameterInfoCollection
        Inherits ReadOnlyCollection(Of ReportParameterInfo)

        Friend Sub New(items As IList(Of ReportParameterInfo))
            MyBase.New(items)
        End Sub

        ''' <summary>The parameter of that name, or Nothing.</summary>
        Default Public Overloads ReadOnly Property Item(name As String) As ReportParameterInfo
            Get
                Return Me.FirstOrDefault(Function(p) p.Name = name)
            End Get
        End Property
    End Class

    Public Class LocalProcessingException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
