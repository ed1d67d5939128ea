' Stand-in for the Crystal Reports runtime: only the types and members that crMain and frmReport
' use. A report reads its layout from the embedded resource FullResourceName in the report class's
' own assembly: lines "section NAME" start a section whose following lines are its text, lines
' "parameter NAME" list the parameter fields in order, and {?NAME} in a section's text is replaced
' by that parameter's value. The printer is a text file named after it in the temp folder.
Imports System.ComponentModel
Imports System.IO
Imports System.Windows.Forms

Namespace CrystalDecisions.Shared
    Public Interface IParameterField
        ReadOnly Property Name() As String
    End Interface

    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class
End Namespace

Namespace CrystalDecisions.ReportSource
    Public Interface ICachedReport
        Property IsCacheable() As Boolean
        Property ShareDBLogonInfo() As Boolean
        Property CacheTimeOut() As TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromMinutes(10)
    End Class
End Namespace

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class Section
        Public ReadOnly Property Name As String
        Friend ReadOnly Text As New List(Of String)

        Friend Sub New(ByVal strName As String)
            Name = strName
        End Sub
    End Class

    Public Class ParameterFieldDefinition
        Implements CrystalDecisions.Shared.IParameterField
        Public ReadOnly Property Name As String Implements CrystalDecisions.Shared.IParameterField.Name
        Friend Value As Object

        Friend Sub New(ByVal strName As String)
            Name = strName
        End Sub
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New List(Of ParameterFieldDefinition)
    End Class

    Public Class PrintOptions
        Public Property PrinterName As String = ""
    End Class

    Public Class ReportDocument
        Inherits Component
        Private m_Definition As ReportDefinition
        Private m_Data As DataDefinition
        Public ReadOnly Property PrintOptions As New PrintOptions

        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                Load()
                Return m_Definition
            End Get
        End Property

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Load()
                Return m_Data
            End Get
        End Property

        Protected Overridable Function OpenLayout() As Stream
            Return Nothing
        End Function

        Private Sub Load()
            If m_Definition IsNot Nothing Then Return
            m_Definition = New ReportDefinition
            m_Data = New DataDefinition
            Using reader As New StreamReader(OpenLayout())
                Do While reader.Peek() >= 0
                    Dim strLine As String = reader.ReadLine()
                    If strLine.StartsWith("section ") Then
                        m_Definition.Sections.Add(New Section(strLine.Substring(8).Trim()))
                    ElseIf strLine.StartsWith("parameter ") Then
                        m_Data.ParameterFields.Add(New ParameterFieldDefinition(strLine.Substring(10).Trim()))
                    ElseIf m_Definition.Sections.Count > 0 Then
                        m_Definition.Sections(m_Definition.Sections.Count - 1).Text.Add(strLine)
                    End If
                Loop
            End Using
        End Sub

        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            Dim field As ParameterFieldDefinition = DataDefinition.ParameterFields.Find(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
            If field Is Nothing Then Throw New ArgumentException("Invalid parameter field name: " & name)
            field.Value = val
        End Sub

        ' The one page of the report, its parameter fields filled in.
        Friend Function FilledPage() As String
            Dim page As String = String.Join(Environment.NewLine, ReportDefinition.Sections.SelectMany(Function(s) s.Text))
            For Each field As ParameterFieldDefinition In DataDefinition.ParameterFields
                page = page.Replace("{?" & field.Name & "}", Convert.ToString(field.Value))
            Next
            Return page
        End Function

        ''' <summary>
        ''' This stub ignores collated, startPageN and endPageN and writes nCopies copies of the one
        ''' filled page to a text file named after PrintOptions.PrinterName in the temp folder,
        ''' replacing what the file held; Crystal Reports instead sends the report's pages in the
        ''' given range to that printer.
        ''' </summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim strPage As String = FilledPage()
            Using printer As New StreamWriter(Path.Combine(Path.GetTempPath(), PrintOptions.PrinterName & ".txt"))
                For i As Integer = 1 To nCopies
                    printer.WriteLine(strPage)
                Next
            End Using
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property FullResourceName As String
        Public Overridable Property NewGenerator As Boolean

        Protected Overrides Function OpenLayout() As Stream
            Return Me.GetType().Assembly.GetManifestResourceStream(FullResourceName)
        End Function
    End Class
End Namespace

Namespace CrystalDecisions.Windows.Forms
    Public Class CrystalReportViewer
        Inherits UserControl
        Private ReadOnly txtPage As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill}
        Private m_ReportSource As Object

        Public Sub New()
            Controls.Add(txtPage)
        End Sub

        Public Property ActiveViewIndex As Integer

        Public Property ReportSource As Object
            Get
                Return m_ReportSource
            End Get
            Set(ByVal value As Object)
                ' Only a ReportDocument works in this stub: the cast fails for any other value,
                ' such as a report file path, which Crystal's viewer also takes as its source.
                m_ReportSource = value
                txtPage.Text = CType(value, CrystalDecisions.CrystalReports.Engine.ReportDocument).FilledPage()
            End Set
        End Property
    End Class
End Namespace
