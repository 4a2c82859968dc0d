' Stand-in for Microsoft.Office.Interop.Excel: opens real .xlsx files through ClosedXML, read-only.
' Only what frmImpCuentasCtbSAT uses: Application, Workbooks.Open, Workbook.Sheets/Worksheets,
' Worksheet.Name and .Cells(row, col).Value/.Text, Close, Quit. No COM, no Excel process.

''' <summary>The Excel application: holds the workbooks opened through it.</summary>
Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks(Me)
    ''' <summary>Kept only; there is no screen to update.</summary>
    Public Property ScreenUpdating As Boolean = True

    ''' <summary>Closes every workbook still open.</summary>
    Public Sub Quit()
        Workbooks.CloseAll()
    End Sub
End Class

''' <summary>The workbooks of an Application.</summary>
Public Class Workbooks
    Implements IEnumerable
    Private ReadOnly _open As New List(Of Workbook)
    Public ReadOnly Property Parent As Application

    Friend Sub New(app As Application)
        Parent = app
    End Sub

    ''' <summary>Reads the .xlsx at Filename. UpdateLinks and ReadOnly are accepted and ignored
    ''' (nothing is ever written back). Excel's legacy .xls format cannot be read.</summary>
    Public Function Open(Filename As String, Optional UpdateLinks As Object = Nothing, Optional [ReadOnly] As Object = Nothing) As Workbook
        Dim xl As XLWorkbook
        Try
            ' Read into memory and let go of the file, so it stays free while the workbook is open.
            Using fs As New IO.FileStream(Filename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                xl = New XLWorkbook(fs)
            End Using
        Catch ex As Exception When Not TypeOf ex Is IO.IOException
            Throw New InvalidOperationException("Cannot read '" & Filename & "' as an .xlsx workbook: " & ex.Message, ex)
        End Try
        Dim wb As New Workbook(Me, xl, Filename)
        _open.Add(wb)
        Return wb
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return _open.Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return _open.ToArray().GetEnumerator()
    End Function

    Friend Sub Remove(wb As Workbook)
        _open.Remove(wb)
    End Sub

    Friend Sub CloseAll()
        For Each wb In _open.ToArray()
            wb.Close(False)
        Next
    End Sub
End Class

''' <summary>An opened workbook.</summary>
Public Class Workbook
    Private ReadOnly _owner As Workbooks
    Private _xl As XLWorkbook
    Private ReadOnly _sheets As Sheets

    Friend Sub New(owner As Workbooks, xl As XLWorkbook, path As String)
        _owner = owner
        _xl = xl
        FullName = path
        ' The file name, whichever separator the path uses.
        Name = path.Substring(Math.Max(path.LastIndexOf("\"c), path.LastIndexOf("/"c)) + 1)
        Dim list As New List(Of Worksheet)
        For Each ws As IXLWorksheet In xl.Worksheets
            list.Add(New Worksheet(ws))
        Next
        _sheets = New Sheets(list)
    End Sub

    Public ReadOnly Property Name As String
    Public ReadOnly Property FullName As String

    ''' <summary>The sheets in workbook order (the same collection as Worksheets).</summary>
    Public ReadOnly Property Sheets As Sheets
        Get
            Return _sheets
        End Get
    End Property

    Public ReadOnly Property Worksheets As Sheets
        Get
            Return _sheets
        End Get
    End Property

    ''' <summary>Releases the workbook. SaveChanges is accepted and ignored: nothing is written.</summary>
    Public Sub Close(Optional SaveChanges As Object = Nothing, Optional Filename As Object = Nothing)
        If _xl Is Nothing Then Return
        _xl.Dispose()
        _xl = Nothing
        _owner.Remove(Me)
    End Sub
End Class

''' <summary>A workbook's sheets: enumerable, and indexed by name (any case) or by 1-based position.</summary>
Public Class Sheets
    Implements IEnumerable
    Private ReadOnly _list As List(Of Worksheet)

    Friend Sub New(list As List(Of Worksheet))
        _list = list
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return _list.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Object) As Worksheet
        Get
            If TypeOf Index Is String Then
                For Each ws In _list
                    If String.Equals(ws.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return ws
                Next
                Throw New ArgumentException("No sheet named '" & CStr(Index) & "'.", NameOf(Index))
            End If
            Dim i As Integer = CInt(Index)
            If i < 1 OrElse i > _list.Count Then Throw New ArgumentOutOfRangeException(NameOf(Index))
            Return _list(i - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return _list.GetEnumerator()
    End Function
End Class

''' <summary>One sheet of a workbook.</summary>
Public Class Worksheet
    Private ReadOnly _ws As IXLWorksheet

    Friend Sub New(ws As IXLWorksheet)
        _ws = ws
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return _ws.Name
        End Get
    End Property

    ''' <summary>All the cells of the sheet; Cells(row, col) gives one cell (1-based).</summary>
    Public ReadOnly Property Cells As Range
        Get
            Return New Range(_ws, 1, 1)
        End Get
    End Property
End Class

''' <summary>A cell reference. Item(row, col) is relative to this cell, as in Excel; Value and Text
''' read this cell (the top-left one when it stands for the whole sheet).</summary>
Public Class Range
    Private ReadOnly _ws As IXLWorksheet

    Friend Sub New(ws As IXLWorksheet, row As Integer, column As Integer)
        _ws = ws
        Me.Row = row
        Me.Column = column
    End Sub

    Public ReadOnly Property Row As Integer
    Public ReadOnly Property Column As Integer

    Default Public ReadOnly Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Range
        Get
            Dim c As Integer = If(ColumnIndex Is Nothing, 1, CInt(ColumnIndex))
            Return New Range(_ws, Row + CInt(RowIndex) - 1, Column + c - 1)
        End Get
    End Property

    ''' <summary>As Excel gives it: Nothing when empty, Double for numbers, String, Boolean, Date;
    ''' a time as a Double fraction of a day; an error as its text (#N/A, ...).</summary>
    Public ReadOnly Property Value As Object
        Get
            Dim v As XLCellValue = _ws.Cell(Row, Column).Value
            Select Case v.Type
                Case XLDataType.Blank : Return Nothing
                Case XLDataType.Number : Return v.GetNumber()
                Case XLDataType.Text : Return v.GetText()
                Case XLDataType.Boolean : Return v.GetBoolean()
                Case XLDataType.DateTime : Return v.GetDateTime()
                Case XLDataType.TimeSpan : Return v.GetTimeSpan().TotalDays
                Case Else : Return v.ToString()
            End Select
        End Get
    End Property

    ''' <summary>The cell as Excel displays it (its number format applied).</summary>
    Public ReadOnly Property Text As String
        Get
            Return _ws.Cell(Row, Column).GetFormattedString()
        End Get
    End Property
End Class
