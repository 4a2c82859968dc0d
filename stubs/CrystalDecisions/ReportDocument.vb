' Stand-in for SAP Crystal Reports (CrystalDecisions): a plain viewer, not a renderer.
' ReportDocument keeps what the program gives it (the .rpt path, the data, the formula texts);
' no .rpt file is read or written.

Namespace [Shared]
    ''' <summary>Present so that Imports CrystalDecisions.Shared resolves; nothing else of it is used.</summary>
    Public NotInheritable Class StandIn
        Public Const Description As String = "Stand-in for SAP Crystal Reports: a plain viewer, not a renderer."
    End Class
End Namespace

Namespace CrystalReports.Engine
    ''' <summary>A report: its path, its data source and its formula fields.</summary>
    Public Class ReportDocument
        Inherits ComponentModel.Component

        ''' <summary>The path given to Load (the file is never opened).</summary>
        Public ReadOnly Property ReportPath As String
        ''' <summary>What SetDataSource received (a DataTable or a DataSet), or Nothing.</summary>
        Public ReadOnly Property DataSource As Object
        Public ReadOnly Property DataDefinition As New DataDefinition()

        ''' <summary>Crystal's name for the loaded path.</summary>
        Public ReadOnly Property FileName As String
            Get
                Return ReportPath
            End Get
        End Property

        ''' <summary>The file name of the loaded path, whichever separator it uses.</summary>
        Public ReadOnly Property ReportName As String
            Get
                If ReportPath Is Nothing Then Return ""
                Return ReportPath.Substring(Math.Max(ReportPath.LastIndexOf("\"c), ReportPath.LastIndexOf("/"c)) + 1)
            End Get
        End Property

        ''' <summary>Takes a new report: records the path and forgets the previous data and formulas.</summary>
        Public Sub Load(filename As String)
            _ReportPath = filename
            _DataSource = Nothing
            DataDefinition.FormulaFields.Clear()
        End Sub

        Public Sub SetDataSource(table As DataTable)
            _DataSource = table
        End Sub

        Public Sub SetDataSource(dataSet As DataSet)
            _DataSource = dataSet
        End Sub

        ''' <summary>Unloads the report.</summary>
        Public Sub Close()
            _ReportPath = Nothing
            _DataSource = Nothing
            DataDefinition.FormulaFields.Clear()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class DataDefinition
        Public ReadOnly Property FormulaFields As New FormulaFieldDefinitions()
    End Class

    ''' <summary>The report's formula fields by name (any case); a name is created on first use,
    ''' since no .rpt defines them. Enumerates in order of first use.</summary>
    Public Class FormulaFieldDefinitions
        Implements IEnumerable(Of FormulaFieldDefinition)
        Private ReadOnly _list As New List(Of FormulaFieldDefinition)

        Default Public ReadOnly Property Item(name As String) As FormulaFieldDefinition
            Get
                For Each f In _list
                    If String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase) Then Return f
                Next
                Dim added As New FormulaFieldDefinition(name)
                _list.Add(added)
                Return added
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Friend Sub Clear()
            _list.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of FormulaFieldDefinition) Implements IEnumerable(Of FormulaFieldDefinition).GetEnumerator
            Return _list.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class FormulaFieldDefinition
        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
        ''' <summary>The formula as Crystal would take it, e.g. "'Reporte de ...'" (a quoted literal).</summary>
        Public Property Text As String = ""
    End Class
End Namespace
