' Stand-in for the report engine and its viewer (the CrystalDecisions namespaces), which no registry
' serves here. It holds only the members that valletix calls: a report loads its layout's sections
' and formula fields from the embedded layout resource and keeps the data set it is handed; the
' viewer shows the report's layout, grouping and record selection and a grid of its data rows. It
' evaluates no formula and renders no report: that is the renderer's work, which is not rebuilt.

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Public ReadOnly Property DataDefinition As New DataDefinition
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Friend DataSource As DataSet

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            DataSource = dataSet
        End Sub
    End Class

    ''' <summary>
    ''' A report whose layout is embedded beside the derived class, under its ResourceName.
    ''' </summary>
    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String

        Public Sub New()
            Using stream As System.IO.Stream = Me.GetType().Assembly.GetManifestResourceStream(Me.GetType(), ResourceName)
                If stream Is Nothing Then
                    Throw New LoadSaveReportException("Load report failed: the layout " & ResourceName & " is not embedded in " & Me.GetType().Assembly.GetName().Name & ".")
                End If
                Dim layout As New XmlDocument
                layout.Load(stream)
                For Each section As XmlElement In layout.SelectNodes("/Report/Section")
                    ReportDefinition.Sections.Add(New Section(section.GetAttribute("Name")))
                Next
                For Each field As XmlElement In layout.SelectNodes("/Report/FormulaField")
                    DataDefinition.FormulaFields.Add(field.GetAttribute("Name"), New FormulaFieldDefinition With {.Text = field.InnerText})
                Next
            End Using
        End Sub
    End Class

    Public Class LoadSaveReportException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    Public Class Section
        Public ReadOnly Property Name As String

        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class DataDefinition
        Public Property RecordSelectionFormula As String = ""
        ''' <summary>
        ''' The layout's formula fields by name; asking for one that the layout lacks throws.
        ''' </summary>
        Public ReadOnly Property FormulaFields As New Dictionary(Of String, FormulaFieldDefinition)
    End Class

    Public Class FormulaFieldDefinition
        Public Property Text As String
    End Class

End Namespace

Namespace CrystalDecisions.Shared

    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class

End Namespace

Namespace CrystalDecisions.ReportSource

    Public Interface ICachedReport
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(1)
    End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

    ''' <summary>
    ''' Shows, once loaded, a line naming the report's layout, its fGroup formula and its record
    ''' selection, above a grid of the rows of its data source.
    ''' </summary>
    Public Class CrystalReportViewer
        Inherits UserControl

        Public Property ReportSource As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Public Property DisplayGroupTree As Boolean = True
        Private ReadOnly Heading As New Label With {.Dock = DockStyle.Top, .AutoSize = True}
        Private ReadOnly Rows As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}

        Public Sub New()
            Controls.Add(Rows)
            Controls.Add(Heading)
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            If ReportSource Is Nothing Then Return
            Dim definition As CrystalDecisions.CrystalReports.Engine.DataDefinition = ReportSource.DataDefinition
            Heading.Text = TryCast(ReportSource, CrystalDecisions.CrystalReports.Engine.ReportClass)?.ResourceName & "   group: " & definition.FormulaFields("fGroup").Text & "   selection: " & definition.RecordSelectionFormula
            If ReportSource.DataSource IsNot Nothing AndAlso ReportSource.DataSource.Tables.Count > 0 Then
                Rows.DataSource = ReportSource.DataSource.Tables(0)
            End If
        End Sub
    End Class

End Namespace
