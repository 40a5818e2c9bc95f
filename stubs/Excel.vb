' Stand-in for Excel's COM interop (Microsoft.Office.Interop.Excel): Excel cannot run here.
' Cells live in memory; PasteSpecial takes the clipboard's tab-separated text from the selected
' cell; SaveAs and Save write the cells as tab-separated lines to the file name, whatever the
' format. Formatting members only hold their values; Close and Quit write nothing.
Imports System.IO
Imports System.Windows.Forms

Namespace Microsoft.Office.Interop.Excel
    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
        xlShared = 2
        xlExclusive = 3
    End Enum

    Public Enum XlFileFormat
        xlExcel8 = 56
    End Enum

    Public Class Application
        ''' <summary>
        ''' Visible only holds its value here; Excel shows or hides its window.
        ''' </summary>
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Public Property ActiveSheet As Worksheet
        Public Property Selection As Object

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(ActiveSheet, 1, 1)
            End Get
        End Property

        ''' <summary>An address such as "A2", "A1:F1", "D:E" or "1:1"; its first cell is kept.</summary>
        Public Function Range(ByVal Cell1 As String) As Range
            Dim first As String = Cell1.Split(":"c)(0).ToUpperInvariant()
            Dim row As Integer = 0, column As Integer = 0
            For Each ch As Char In first
                If Char.IsLetter(ch) Then column = column * 26 + AscW(ch) - AscW("A"c) + 1 Else row = row * 10 + AscW(ch) - AscW("0"c)
            Next
            Return New Range(ActiveSheet, Math.Max(row, 1), Math.Max(column, 1))
        End Function

        Public Sub Quit()
        End Sub

        ''' <summary>
        ''' Columns and Rows resolve to one cell here: "D:E" gives D1 and "1:1" gives A1, where
        ''' Excel returns the whole columns or rows.
        ''' </summary>
        Public Function Columns(ByVal address As String) As Range
            Return Range(address)
        End Function

        Public Function Rows(ByVal address As String) As Range
            Return Range(address)
        End Function
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Private ReadOnly app As Application

        Public Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        Public Function Add() As Workbook
            Dim book As New Workbook
            app.ActiveSheet = book.Sheets(0)
            book.Sheets(0).App = app
            Return book
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Sheets As New List(Of Worksheet) From {New Worksheet With {.Name = "Sheet1"}}
        Private path As String

        Public ReadOnly Property Worksheets(ByVal Index As Object) As Worksheet
            Get
                ' Only a sheet name finds a sheet here; an index such as 1 gives Nothing, where
                ' Excel returns the first worksheet.
                Return Sheets.Find(Function(s) String.Equals(s.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Sub SaveAs(ByVal Filename As String, Optional ByVal FileFormat As Object = Nothing, Optional ByVal Password As Object = Nothing,
                          Optional ByVal WriteResPassword As Object = Nothing, Optional ByVal ReadOnlyRecommended As Object = Nothing,
                          Optional ByVal CreateBackup As Object = Nothing, Optional ByVal AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange,
                          Optional ByVal ConflictResolution As Object = Nothing, Optional ByVal AddToMru As Object = Nothing,
                          Optional ByVal TextCodepage As Object = Nothing, Optional ByVal TextVisualLayout As Object = Nothing,
                          Optional ByVal Local As Object = Nothing)
            path = Filename
            Save()
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        End Sub

        Public Sub Save()
            ' Only the first sheet is written, where Excel saves every sheet of the workbook.
            Dim sheet As Worksheet = Sheets(0)
            Dim lines As New List(Of String)
            For row As Integer = 1 To sheet.LastRow
                Dim fields As New List(Of String)
                For column As Integer = 1 To sheet.LastColumn
                    fields.Add(Convert.ToString(sheet.GetValue(row, column)))
                Next
                lines.Add(String.Join(vbTab, fields))
            Next
            File.WriteAllLines(path, lines)
        End Sub
    End Class

    Public Class Worksheet
        Public Property Name As String
        Private ReadOnly values As New Dictionary(Of Long, Object)
        Friend LastRow, LastColumn As Integer
        Friend SelectedRow As Integer = 1, SelectedColumn As Integer = 1
        Friend App As Application

        Friend Function GetValue(ByVal row As Integer, ByVal column As Integer) As Object
            Dim value As Object = Nothing
            values.TryGetValue(CLng(row) << 16 Or column, value)
            Return value
        End Function

        Friend Sub SetValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
            values(CLng(row) << 16 Or column) = value
            LastRow = Math.Max(LastRow, row) : LastColumn = Math.Max(LastColumn, column)
        End Sub

        ''' <summary>Puts the clipboard's text into the cells from the selected cell on.</summary>
        Public Sub PasteSpecial(Optional ByVal Format As Object = Nothing, Optional ByVal Link As Object = Nothing, Optional ByVal DisplayAsIcon As Object = Nothing)
            Dim lines As String() = Clipboard.GetText().Replace(vbCr, "").TrimEnd(CChar(vbLf)).Split(CChar(vbLf))
            For row As Integer = 0 To lines.Length - 1
                Dim fields As String() = lines(row).Split(CChar(vbTab))
                For column As Integer = 0 To fields.Length - 1
                    SetValue(SelectedRow + row, SelectedColumn + column, fields(column))
                Next
            Next
        End Sub
    End Class

    Public Class Font
        Public Property Name As String
        Public Property Size As Double
        Public Bold, Strikethrough, Superscript, Subscript, OutlineFont, Shadow As Boolean
    End Class

    ''' <summary>A range, known by its first cell.</summary>
    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly row, column As Integer
        Public ReadOnly Property Font As New Font
        Public Property NumberFormatLocal As Object
        Public ColumnWidth, RowHeight As Double
        Public HorizontalAlignment, VerticalAlignment, Orientation, IndentLevel As Integer
        Public WrapText, AddIndent, ShrinkToFit As Boolean

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer)
            Me.sheet = sheet : Me.row = row : Me.column = column
        End Sub

        Default Public Property Item(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Object
            Get
                Return New Range(sheet, row + RowIndex - 1, column + ColumnIndex - 1)
            End Get
            Set(ByVal value As Object)
                sheet.SetValue(row + RowIndex - 1, column + ColumnIndex - 1, value)
            End Set
        End Property

        Public Property Value As Object
            Get
                Return sheet.GetValue(row, column)
            End Get
            Set(ByVal value As Object)
                sheet.SetValue(row, column, value)
            End Set
        End Property

        Public Sub [Select]()
            sheet.SelectedRow = row : sheet.SelectedColumn = column
            sheet.App.Selection = Me
        End Sub

        ''' <summary>
        ''' Merge does nothing here, where Excel merges the range's cells into one.
        ''' </summary>
        Public Sub Merge()
        End Sub
    End Class
End Namespace
