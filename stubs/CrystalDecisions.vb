' Stand-in for the Crystal Reports run time (CrystalDecisions.*), a report renderer that no package
' registry serves. It keeps what the program hands it and shows it as plain text: the report file,
' the selection formula, the parameters and the lines of a text data file. It prints nothing.

Namespace CrystalDecisions.Shared

    Public Class ConnectionInfo
        Public Property ServerName As String = ""
        Public Property DatabaseName As String = ""
        Public Property UserID As String = ""
        Public Property Password As String = ""
    End Class

    Public Class TableLogOnInfo
        Public Property ConnectionInfo As New ConnectionInfo
    End Class

    Public Class TableLogOnInfos
        Inherits List(Of TableLogOnInfo)
    End Class

End Namespace

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class Table
        Public Property Name As String
        Public Property LogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Public Property DataSource As Object

        Public Sub ApplyLogOnInfo(ByVal logOnInfo As CrystalDecisions.Shared.TableLogOnInfo)
            Me.LogOnInfo = logOnInfo
        End Sub

        Public Sub SetDataSource(ByVal dataSource As Object)
            Me.DataSource = dataSource
        End Sub
    End Class

    Public Class Tables
        Inherits List(Of Table)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Table
            Get
                Return Find(Function(t) t.Name = name)
            End Get
        End Property
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New Tables From {New Table With {.Name = "Datos"}}
    End Class

    Public Class ParameterValues
        Inherits List(Of Object)

        Public Sub AddValue(ByVal value As Object)
            Add(value)
        End Sub
    End Class

    Public Class ParameterField
        Public Property Name As String
        Public ReadOnly Property CurrentValues As New ParameterValues
    End Class

    Public Class ParameterFields
        Inherits List(Of ParameterField)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ParameterField
            Get
                Dim campo As ParameterField = Find(Function(p) p.Name = name)
                If campo Is Nothing Then
                    campo = New ParameterField With {.Name = name}
                    Add(campo)
                End If
                Return campo
            End Get
        End Property
    End Class

    Public Class Section
        Public Property Height As Integer
    End Class

    Public Class ReportDefinition
        Private ReadOnly listaSecciones As New List(Of Section)

        ''' <summary>
        ''' Any index makes new empty sections up to it, while the real sections come from the
        ''' loaded report file.
        ''' </summary>
        Public ReadOnly Property Sections(ByVal index As Integer) As Section
            Get
                While listaSecciones.Count <= index
                    listaSecciones.Add(New Section)
                End While
                Return listaSecciones(index)
            End Get
        End Property
    End Class

    Public Class ReportDocument
        Public Property FileName As String = ""
        Public Property RecordSelectionFormula As String = ""
        Public ReadOnly Property Database As New Database
        Public ReadOnly Property ParameterFields As New ParameterFields
        Public ReadOnly Property ReportDefinition As New ReportDefinition

        ''' <summary>
        ''' Only records the path, so any string, even one naming no file, is accepted; the real
        ''' Load opens the report file and fails when it cannot.
        ''' </summary>
        Public Sub Load(ByVal fileName As String)
            Me.FileName = fileName
        End Sub

        ''' <summary>
        ''' Does nothing here, unlike the real Refresh, which reloads the report's data.
        ''' </summary>
        Public Sub Refresh()
        End Sub

        Public Sub SetDataSource(ByVal dataSource As Object)
            Database.Tables(0).SetDataSource(dataSource)
        End Sub

        ''' <summary>
        ''' Prints nothing and ignores every argument, unlike the real method, which sends the
        ''' copies and page range to the printer.
        ''' </summary>
        Public Sub PrintToPrinter(ByVal copias As Integer, ByVal intercalar As Boolean, ByVal desdePagina As Integer, ByVal hastaPagina As Integer)
        End Sub

        ''' <summary>Unloads the report: the file and the formula are forgotten.</summary>
        Public Sub Close()
            FileName = ""
            RecordSelectionFormula = ""
        End Sub

        Public Sub Dispose()
            Close()
        End Sub

        ''' <summary>What the viewer shows: the file, the formula, the parameters and the data.</summary>
        Public Function ToText() As String
            Dim texto As New System.Text.StringBuilder
            texto.AppendLine("Reporte: " & FileName)
            If RecordSelectionFormula <> "" Then texto.AppendLine("Selección: " & RecordSelectionFormula)
            If ReportDefinition.Sections(0).Height <> 0 Then texto.AppendLine("Margen: " & ReportDefinition.Sections(0).Height)
            For Each campo As ParameterField In ParameterFields
                texto.AppendLine(campo.Name & ": " & String.Join(", ", campo.CurrentValues))
            Next
            For Each tabla As Table In Database.Tables
                Dim archivo As String = tabla.LogOnInfo.ConnectionInfo.DatabaseName
                If archivo <> "" AndAlso System.IO.File.Exists(archivo) Then
                    texto.AppendLine(System.IO.File.ReadAllText(archivo))
                End If
                Dim datos As System.Data.DataTable = TryCast(tabla.DataSource, System.Data.DataTable)
                If datos IsNot Nothing Then
                    For Each fila As System.Data.DataRow In datos.Rows
                        texto.AppendLine(String.Join(" | ", fila.ItemArray))
                    Next
                End If
            Next
            Return texto.ToString
        End Function
    End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits TextBox

        Private objReportSource As Object

        Public Sub New()
            Multiline = True
            Me.ReadOnly = True
            ScrollBars = System.Windows.Forms.ScrollBars.Both
            WordWrap = False
        End Sub

        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean
        Public Property EnableDrillDown As Boolean
        Public Property SelectionFormula As String
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowRefreshButton As Boolean
        Public Property ViewTimeSelectionFormula As String

        Public Property ReportSource As Object
            Get
                Return objReportSource
            End Get
            Set(ByVal value As Object)
                objReportSource = value
                Dim reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(value, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                If reporte IsNot Nothing Then Text = reporte.ToText().Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
            End Set
        End Property

        ''' <summary>
        ''' Printing and exporting do nothing here, while the real viewer opens its print and export
        ''' dialogs.
        ''' </summary>
        Public Sub PrintReport()
        End Sub

        Public Sub ExportReport()
        End Sub
    End Class

End Namespace
