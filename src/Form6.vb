' Turns a table of X and Y coordinates into chainage results in a grid, then lets the user copy,
' edit, plot or export them to Excel. Points come in by typing, pasting or loading a
' comma-separated file through the check box, and Button3 fills the other columns by calling
' Form1.计算桩号 once per row. The call passes data through shared variables: x and y are set before
' each call and k, m and gaochen are read after it. The Excel export and the plot commands are
' enabled only after a calculation run, and clearing the grid disables them again.
Imports System.Text
Imports System.io
Imports System.Runtime.InteropServices
Partial Public Class Form6
    '功能：计算桩号，获取计算所需数据
    Public du, fen, miao As String
    ''' <summary>
    ''' Each array declared with (6) has seven slots, indexes 0 to 6.
    ''' </summary>
    Public 前后距(6) As Double, 左右距(6) As Double, 斜交角, hxfw, zxfw, zdlca As Double

    Public Sub New()
        InitializeComponent()
        ' Several buttons share a handler with a context-menu item, so both routes run the same
        ' code.
        AddHandler Button2.Click, AddressOf 删除一行ToolStripMenuItem_Click
        AddHandler Button3.Click, AddressOf Button3_Click
        AddHandler Button6.Click, AddressOf 插入一行ToolStripMenuItem_Click
        AddHandler ToolStripMenuItem2.Click, AddressOf ToolStripMenuItem2_Click
        AddHandler 删除一行ToolStripMenuItem.Click, AddressOf 删除一行ToolStripMenuItem_Click
        AddHandler 插入一行ToolStripMenuItem.Click, AddressOf 插入一行ToolStripMenuItem_Click
        AddHandler 展点到CADToolStripMenuItem.Click, AddressOf Button7_Click
        AddHandler Button7.Click, AddressOf Button7_Click
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' The box works as a one-shot load command: it is unchecked again at the end, and that
        ' second change event skips this branch.
        If Me.CheckBox1.Checked = True Then
            Me.DataGridView1.AllowUserToAddRows = True
            If Me.OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                path2 = Me.OpenFileDialog1.FileName
            Else
                MsgBox("未选择数据文件")
                Exit Sub
            End If
            Using mysr As New StreamReader(path2, Encoding.Default)
                ' Starting at RowCount - 1 points i at the placeholder new row, and Rows.Add
                ' inserts the real row at that same index. Reading stops at the first blank line
                ' or at end of file, because ReadLine returns Nothing there, and Nothing compares
                ' equal to "".
                For i = Me.DataGridView1.RowCount - 1 To 10000
                    al = mysr.ReadLine()
                    If al = "" Then
                        Exit For
                    End If
                    ' Each line needs at least four comma-separated fields. The third and fourth
                    ' fields become X and Y, and Val turns any non-numeric text into 0.
                    hang = Split(al, ",")
                    Me.DataGridView1.Rows.Add()

                    Me.DataGridView1.Item(3, i).Value = Val(hang(2))
                    Me.DataGridView1.Item(4, i).Value = Val(hang(3))
                Next
            End Using
        
        End If
        Me.CheckBox1.Checked = False
    End Sub

    ''' <summary>
    ''' For each row with X and Y: its 桩号, 偏距, 设计Z and 切线方位 through Form1.计算桩号.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For 行号 As Integer = 0 To Me.DataGridView1.RowCount - 1
            ' Skips the placeholder row and rows where X or Y is blank, so partly filled rows keep
            ' their old results.
            If Me.DataGridView1.Rows(行号).IsNewRow OrElse Convert.ToString(Me.DataGridView1.Item(3, 行号).Value) = "" OrElse Convert.ToString(Me.DataGridView1.Item(4, 行号).Value) = "" Then Continue For
            x = Val(Me.DataGridView1.Item(3, 行号).Value)
            y = Val(Me.DataGridView1.Item(4, 行号).Value)
            ' x and y must be assigned before this call, because the results are read from k, m
            ' and gaochen straight after it for the same row.
            Form1.计算桩号()
            ' The sequence number is the grid index plus one, so skipped rows leave gaps in the
            ' numbering.
            Me.DataGridView1.Item(0, 行号).Value = 行号 + 1
            Me.DataGridView1.Item(1, 行号).Value = k
            Me.DataGridView1.Item(2, 行号).Value = m
            Me.DataGridView1.Item(5, 行号).Value = gaochen
            Me.DataGridView1.Item(6, 行号).Value = Form1.切线方位文本()
        Next
        Me.Button5.Enabled = True
        Me.Button7.Enabled = True
        Me.展点到CADToolStripMenuItem.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Clipboard.Clear()
        Clipboard.SetDataObject(Me.DataGridView1.GetClipboardContent())

    End Sub

    Private Sub 清除内容ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 清除内容ToolStripMenuItem.Click
        For i As Integer = 0 To Me.DataGridView1.SelectedCells.Count - 1
            ' Sets the cells to an empty string rather than removing rows, so the row structure
            ' stays intact.
            Me.DataGridView1.SelectedCells(i).Value = ""
        Next
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.DataGridView1.Rows.Clear()
        Me.Button5.Enabled = False
        Me.Button7.Enabled = False
        Me.展点到CADToolStripMenuItem.Enabled = False
        ' Re-enables the new-row placeholder that CheckBox1 relies on when it appends rows.
        Me.DataGridView1.AllowUserToAddRows = True
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.DataGridView1.SelectAll()
        Clipboard.Clear()
        Clipboard.SetDataObject(Me.DataGridView1.GetClipboardContent())
        Dim xlApp As New Excel.Application
        '定义Excel工作簿
        Dim xlBook As Excel.Workbook
        '创建Excel工作簿
        xlBook = xlApp.Workbooks.Add
        '定义Excel工作表
        Dim xlSheet As Excel.Worksheet
        '将新建的工作簿设内置置
        xlSheet = xlBook.Worksheets("sheet1")
        '给第一行第一列赋值
        xlApp.Cells(1, 1) = "桩号计算表"
        Me.SaveFileDialog1.Filter = "Excel 2003 .xls文件|*.xls"
        ' The suggested file name is the title text that was just placed in cell A1.
        Me.SaveFileDialog1.FileName = xlApp.Cells(1, 1).value
        If (Me.SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            xlBook.SaveAs(Me.SaveFileDialog1.FileName, Excel.XlFileFormat.xlExcel8)   '注意此行会使Excel提示是否覆盖
        Else
            ' If the user cancels, the workbook is closed without saving, Excel quits and its COM
            ' objects are released before returning.
            xlBook.Close(False)
            xlApp.Quit()
            gcExcel(xlApp, xlBook, xlSheet)

            Form1.WindowState = FormWindowState.Normal
            Exit Sub
        End If
        xlApp.Visible = True
        xlApp.Cells.Select()
        With xlApp.Selection.Font
            .Name = "宋体"
            .Size = 10.5        '五号
        End With
        xlApp.Selection.Font.Bold = False
        ' Because the paste starts in column A, grid column 3 (X) lands in D and column 4 (Y)
        ' lands in E. This gives both columns three decimals.
        xlApp.Columns("D:E").NumberFormatLocal = "0.000_ "
        xlApp.Range("A2").Select()
        ' Pasting at A2 leaves row 1 free for the title, which is merged across A1:G1 below.
        xlApp.ActiveSheet.PasteSpecial(Format:="文本", Link:=False, DisplayAsIcon:=False)
   
        xlApp.Rows("1:1").RowHeight = 34.5
        xlApp.Columns("A:A").ColumnWidth = 7.88
        xlApp.Columns("D:E").Select()
        xlApp.Selection.ColumnWidth = 9.75
        xlApp.Columns("G:G").ColumnWidth = 17.75


        xlApp.Range("A1:G1").Select()
        xlApp.Selection.Merge()
        xlApp.Cells.Select()
        With xlApp.Selection
            .HorizontalAlignment = 3
            .VerticalAlignment = 2
            .WrapText = False
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
        End With

        xlApp.Range("A1:F1").Select()
        With xlApp.Selection.Font
            .Name = "宋体"
            .Size = 16
            .Strikethrough = False
            .Superscript = False
            .Subscript = False
            .OutlineFont = False
            .Shadow = False
        End With
        xlApp.Selection.Font.Bold = True
        ' The file was already written once by SaveAs before the paste, so this Save stores the
        ' formatted contents under the same name.
        xlBook.Save()
        gcExcel(xlApp, xlBook, xlSheet)
        GC.Collect()
        ' Targets every process with that name, not just the instance created above.
        KillProcess("Excel.exe")        '测试发现另一个Excel进程，在这里杀掉它
    End Sub

    Private Sub 删除一行ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Form1.删除当前行(DataGridView1)
    End Sub

    Private Sub 插入一行ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Form1.插入空行(DataGridView1)
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Form1.粘贴表格(DataGridView1)
    End Sub

    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Form1.展点到CAD(DataGridView1)
    End Sub

    Public Sub KillProcess(ByVal processName As String)
        Dim myproc As Diagnostics.Process
        For Each myproc In Diagnostics.Process.GetProcessesByName(processName)
            ' Each process is first asked to close its main window, and it is killed only when
            ' that request returns False.
            If myproc.CloseMainWindow() = False Then
                myproc.Kill()
            End If
        Next
    End Sub

    Private Sub gcExcel(ByVal xlApp As Excel.Application, ByVal xlbook As Excel.Workbook, ByVal xlsheet As Excel.Worksheet)
        '释放资源
        If xlApp IsNot Nothing AndAlso Marshal.IsComObject(xlApp) Then
            Marshal.ReleaseComObject(xlApp)
            Marshal.ReleaseComObject(xlbook)
            Marshal.ReleaseComObject(xlsheet)
            xlApp = Nothing
            xlbook = Nothing
            xlsheet = Nothing
        End If
    End Sub

End Class
