' Stand-in for SAP Crystal Reports (CrystalDecisions): a plain viewer, not a renderer.
' Setting ReportSource shows the report's name, its formulas and the rows of its data source.

Imports CrystalDecisions.CrystalReports.Engine

Namespace Windows.Forms
    Public Class CrystalReportViewer
        Inherits UserControl

        Private _source As Object
        ''' <summary>The report's file name, shown at the top.</summary>
        Public ReadOnly Property TitleLabel As New Label() With {.Dock = DockStyle.Top, .Height = 24, .Font = New Font("Arial", 11, FontStyle.Bold)}
        ''' <summary>One line per formula: "Name: value" (a quoted literal shown without its quotes).</summary>
        Public ReadOnly Property FormulaList As New ListBox() With {.Dock = DockStyle.Top, .IntegralHeight = False}
        ''' <summary>The rows of the data source (a copy taken when ReportSource was set).</summary>
        Public ReadOnly Property Grid As New DataGridView() With {
            .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}

        ''' <summary>Kept only (designers set it to -1); this viewer has a single view.</summary>
        Public Property ActiveViewIndex As Integer = -1

        Public Sub New()
            Controls.Add(Grid)
            Controls.Add(FormulaList)
            Controls.Add(TitleLabel)
        End Sub

        ''' <summary>The report's name as shown ("" when nothing is shown).</summary>
        Public ReadOnly Property ReportName As String
            Get
                Return TitleLabel.Text
            End Get
        End Property

        ''' <summary>The table shown in the grid, or Nothing.</summary>
        Public ReadOnly Property ShownTable As DataTable

        ''' <summary>A ReportDocument (or a report path). Setting it shows the report as it is now.</summary>
        Public Property ReportSource As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                _source = value
                FormulaList.Items.Clear()
                _ShownTable = Nothing
                Dim doc = TryCast(value, ReportDocument)
                If doc IsNot Nothing Then
                    TitleLabel.Text = doc.ReportName
                    For Each f In doc.DataDefinition.FormulaFields
                        FormulaList.Items.Add(f.Name & ": " & Unquote(f.Text))
                    Next
                    Dim table = TryCast(doc.DataSource, DataTable)
                    Dim ds = TryCast(doc.DataSource, DataSet)
                    If table Is Nothing AndAlso ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then table = ds.Tables(0)
                    If table IsNot Nothing Then _ShownTable = table.Copy()
                Else
                    TitleLabel.Text = If(value Is Nothing, "", value.ToString())
                End If
                FormulaList.Height = Math.Max(1, FormulaList.Items.Count) * FormulaList.ItemHeight + 4
                Grid.DataSource = _ShownTable
            End Set
        End Property

        Private Shared Function Unquote(text As String) As String
            If text IsNot Nothing AndAlso text.Length >= 2 AndAlso (text(0) = "'"c OrElse text(0) = """"c) AndAlso text(text.Length - 1) = text(0) Then
                Return text.Substring(1, text.Length - 2)
            End If
            Return text
        End Function
    End Class
End Namespace
