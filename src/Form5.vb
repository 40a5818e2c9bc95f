' Computes plane coordinates of the six corner points of a structure placed at one chainage or at
' a range of chainages along a route, lists them with the route bearing in a grid, draws a sketch
' of the layout, and exports the grid to a JPEG, an Excel workbook, a CAD routine or the
' clipboard. Button3_Click drives the work: it builds six offset pairs from the dimension boxes,
' shifts each chainage through the dlqk/dlhk pairs, lets a Form1 routine chosen by jsff supply the
' centre point c, d and bearing w, then lays the offsets off from that point. It then calls 绘图,
' whose bitmap stays in 图片1 for Button1, and enables the export controls that Button4 disables
' again. Row editing and CAD plotting are passed to Form1 routines that receive DataGridView1.
Imports System.Reflection

Public Class Form5
    ''' <summary>
    ''' du, fen and miao are overwritten for every station in Button3_Click, so after a batch they
    ''' hold the bearing of the last station.
    ''' </summary>
    Public du As String
    Public fen As String
    Public miao As String
    ''' <summary>
    ''' Indices 1 to 6 match the corner numbers written to column 0 of the grid and drawn in the
    ''' sketch; 前后距 is laid off along zxfw and 左右距 along hxfw.
    ''' </summary>
    Public 前后距(6) As Double
    Public 左右距(6) As Double
    ''' <summary>
    ''' Holds the sine of the TextBox4 angle in skew mode, or 1 otherwise, and divides every 前后距
    ''' value so it is measured along the skewed side.
    ''' </summary>
    Public 斜交角 As Double
    ''' <summary>
    ''' Both bearings are in radians; hxfw is w turned by the TextBox4 angle.
    ''' </summary>
    Public hxfw As Double
    Public zxfw As Double
    ''' <summary>
    ''' Set in Button3_Click to the end chainage after the same dlqk/dlhk shift as k; in this form
    ''' it is only range checked.
    ''' </summary>
    Public zdlca As Double

    ''' <summary>
    ''' These handlers have no Handles clause, so this wiring is their only hookup; each button
    ''' shares its action with the matching menu item.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Button2.Click, AddressOf 删除一行ToolStripMenuItem_Click
        AddHandler 删除一行ToolStripMenuItem.Click, AddressOf 删除一行ToolStripMenuItem_Click
        AddHandler Button6.Click, AddressOf 插入一行ToolStripMenuItem_Click
        AddHandler 插入一行ToolStripMenuItem.Click, AddressOf 插入一行ToolStripMenuItem_Click
        AddHandler ToolStripMenuItem2.Click, AddressOf ToolStripMenuItem2_Click
        AddHandler Button7.Click, AddressOf Button7_Click
        AddHandler 展点到CADToolStripMenuItem.Click, AddressOf Button7_Click
    End Sub

    ''' <summary>
    ''' Switches between single mode, read from TextBox5, and batch mode, read from TextBox1 to
    ''' TextBox3 as start, end and step; the enabled, light blue boxes are exactly the ones
    ''' Button3_Click reads.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            TextBox1.Enabled = True
            TextBox2.Enabled = True
            TextBox3.Enabled = True
            TextBox1.BackColor = Color.LightBlue
            TextBox2.BackColor = Color.LightBlue
            TextBox3.BackColor = Color.LightBlue
            TextBox5.BackColor = Color.LightGray
            TextBox5.Enabled = False
        End If
        If CheckBox1.Checked = False Then
            TextBox1.Enabled = False
            TextBox2.Enabled = False
            TextBox3.Enabled = False
            TextBox5.Enabled = True
            TextBox1.BackColor = Color.LightGray
            TextBox2.BackColor = Color.LightGray
            TextBox3.BackColor = Color.LightGray
            TextBox5.BackColor = Color.LightBlue
        End If
    End Sub

    ''' <summary>
    ''' Clearing the rows first is needed because rows are later addressed by headno + jd - 1, which
    ''' assumes the grid starts empty.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        DataGridView1.Rows.Clear()
        ' With 30 degrees in skew mode the divisor is sin 30° = 0.5, so a TextBox6 value of 5
        ' becomes a 前后距 of 10. Odd corners take minus TextBox7 and even corners TextBox6; corners
        ' 1 and 2 lie at minus TextBox8, 3 and 4 on the axis, 5 and 6 at TextBox9.
        If RadioButton2.Checked = True Then
            斜交角 = Math.Sin(Val(TextBox4.Text) * Math.PI / 180)
        Else
            斜交角 = 1
        End If
        前后距(1) = (-Val(TextBox7.Text)) / 斜交角
        左右距(1) = -Val(TextBox8.Text)
        前后距(2) = Val(TextBox6.Text) / 斜交角 : 左右距(2) = -Val(TextBox8.Text)
        前后距(3) = (-Val(TextBox7.Text)) / 斜交角 : 左右距(3) = 0
        前后距(4) = Val(TextBox6.Text) / 斜交角 : 左右距(4) = 0
        前后距(5) = (-Val(TextBox7.Text)) / 斜交角 : 左右距(5) = Val(TextBox9.Text)
        前后距(6) = Val(TextBox6.Text) / 斜交角 : 左右距(6) = Val(TextBox9.Text)

        ' Decimal keeps j - begin1 an exact multiple of step1, so the loop reaches end1 without
        ' drift and headno comes out a whole row index.
        Dim begin1, end1, step1, j As Decimal
        Dim headno, jd As Integer
        If CheckBox1.Checked = False Then
            ' Single mode runs the loop once, with start and end equal.
            begin1 = Val(TextBox5.Text) : end1 = Val(TextBox5.Text) : step1 = 1
        Else '如果是批量计算,则在for循环里计算
            begin1 = Val(TextBox1.Text) : end1 = Val(TextBox2.Text) : step1 = Val(TextBox3.Text)
            ' A zero step is rejected because the loop would never advance and headno divides by
            ' it.
            If step1 = 0 Then
                MsgBox("步长不能为零！" + vbCrLf + "请重新输入")
                Exit Sub
            End If
        End If
        k = begin1 : zdlca = end1  '给二分法的求里程缓和曲线用
        For i = 1 To n2
            ' For an entry with dlqk(i) = 1000 and dlhk(i) = 1050, a chainage of 1100 becomes 1100
            ' + 1000 - 1050 = 1050; entries are applied in order, so each later comparison sees
            ' the already shifted value.
            If k > dlqk(i) Then
                k = k + dlqk(i) - dlhk(i)
            End If
            If zdlca > dlqk(i) Then
                zdlca = zdlca + dlqk(i) - dlhk(i)
            End If
        Next i

        ' jsff picks the bound arrays that match the routine called in the loop; both the shifted
        ' start and end must lie inside them, so a batch is rejected as a whole before any row is
        ' written.
        If jsff = 1 Then
            If k < 起点里程(1) Or k > 终点里程(UBound(终点里程)) Or zdlca < 起点里程(1) Or zdlca > 终点里程(UBound(终点里程)) Then
                MsgBox("里程超出了线路起止里程！" + vbCrLf + "请重新输入")
                Exit Sub
            End If
        Else
            If k < xyk(1) Or k > xyk(UBound(xyk)) Or zdlca < xyk(1) Or zdlca > xyk(UBound(xyk)) Then
                MsgBox("里程超出了线路起止里程！" + vbCrLf + "请重新输入")
                Exit Sub
            End If
        End If

        For j = begin1 To end1 Step step1
            ' With begin 100, step 20 and j = 140, headno is 6 * 40 / 20 = 12, so this station
            ' fills rows 12 to 17; k is then re-derived from j with the same shift as above.
            headno = 6 * (j - begin1) / step1 : k = j
            For i = 1 To n2
                If k > dlqk(i) Then
                    k = k + dlqk(i) - dlhk(i)
                End If
            Next i
            ' After this call the loop reads c, d and w as the centre point and bearing of the
            ' current station, so whatever the called routine leaves in them is what the offsets
            ' start from.
            If jsff = 1 Then
                Form1.交点法中桩坐标()
            Else
                Form1.线元法积分计算()
            End If

            ' Both bearings must be taken here while w is still in radians, because the lines
            ' below convert w to degrees in place; in square mode zxfw is a quarter turn before
            ' hxfw, so the two offset axes stay perpendicular.
            If RadioButton2.Checked = True Then
                hxfw = w + Val(TextBox4.Text) * Math.PI / 180
                zxfw = w
            Else
                hxfw = w + Val(TextBox4.Text) * Math.PI / 180
                zxfw = hxfw - Math.PI / 2
            End If
            ' A single wrap each way brings w into 0 to 2π before it is shown.
            If w < 0 Then w = w + 2 * Math.PI
            If w > 2 * Math.PI Then w = w - 2 * Math.PI
            w = w * 180 / Math.PI
            du = Format(Int(w), "0")
            ' du and fen are strings; the arithmetic here and in the carries converts them back to
            ' numbers implicitly.
            fen = Format(Int((w - du) * 60), "00")
            miao = Format(Math.Round((w - du - fen / 60) * 3600, 1), "00.0")
            ' Rounding seconds to 0.1 can give 60.0: for w = 10.99999 degrees the pieces are 10,
            ' 59 and 59.964 rounded to 60.0, and the two carries turn this into 11°00′00.0″.
            If miao = "60.0" Then miao = "00.0" : fen = Format(fen + 1, "00")
            If fen = "60" Then fen = "00" : du = Format(du + 1, "0")
            ' Each station appends six rows in corner order; column 1 gets the typed chainage j,
            ' not the shifted k.
            For jd = 1 To 6
                DataGridView1.Rows.Add()
                DataGridView1.Item(0, headno + jd - 1).Value = jd
                DataGridView1.Item(1, headno + jd - 1).Value = j
                DataGridView1.Item(2, headno + jd - 1).Value = TextBox4.Text
                ' X adds the 前后距 offset along zxfw and the 左右距 offset along hxfw to c; Y does the
                ' same with sines starting from d.
                DataGridView1.Item(3, headno + jd - 1).Value = Format(Math.Round(c + 前后距(jd) * Math.Cos(zxfw) + 左右距(jd) * Math.Cos(hxfw), 3), "##########0.000")
                DataGridView1.Item(4, headno + jd - 1).Value = Format(Math.Round(d + 前后距(jd) * Math.Sin(zxfw) + 左右距(jd) * Math.Sin(hxfw), 3), "##########0.000")
                DataGridView1.Item(5, headno + jd - 1).Value = du + "°" + fen + "′" + miao + "″"
            Next jd
        Next j
        绘图()
        ' Export controls are enabled only after a calculation and are disabled again by Button4.
        Button5.Enabled = True
        Button7.Enabled = True
        展点到CADToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Draws into a new bitmap the size of PictureBox1 and keeps it; the previous bitmap in 图片1 is
    ''' disposed only after the picture box has let go of it.
    ''' </summary>
    Public Sub 绘图()  '绘制结构物草图
        PictureBox1.Image = Nothing
        If 图片1 IsNot Nothing Then 图片1.Dispose()
        Dim image1 As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim fmy As New FontFamily("Arial")
        Dim fo As New Font(fmy, 12, FontStyle.Regular, GraphicsUnit.Pixel)
        ' ghb is the TextBox4 angle less 90 degrees, so 90 gives a vertical centre line with zero
        ' slope; ghbxq is the horizontal shift per pixel of height.
        Dim ghb As Double = Val(TextBox4.Text) * Math.PI / 180 - Math.PI / 2
        Dim ghbxq As Double = Math.Tan(ghb)
        Dim p1, p2, p3, p4, p5, p6, p7 As Point
        p1.X = PictureBox1.Width / 2 : p1.Y = PictureBox1.Height / 2
        Dim n As Single
        Dim g3 As Graphics = Graphics.FromImage(image1)
        Dim p11 As New Pen(Color.Black)
        p11.EndCap = Drawing2D.LineCap.ArrowAnchor
        g3.DrawLine(p11, 2, p1.Y, p1.X * 2 - 20, p1.Y)
        ' p2.X and p2.Y both hold x values: the top end of the centre line at y = 30 and its
        ' bottom end near the lower edge.
        p2.X = p1.X - (p1.Y - 30) * ghbxq : p2.Y = p1.X + (p1.Y - 30) * ghbxq
        p7.X = p1.X - (p1.Y - 40) * ghbxq - 5
        g3.DrawLine(p11, p2.X, 30, p2.Y, p1.Y * 2 - 20)
        ' These two short lines form the arrowhead at the top end of the centre line.
        g3.DrawLine(p11, p7.X, 40, p2.X, 30)
        g3.DrawLine(p11, p7.X + 10, 40, p2.X, 30)
        Dim b As New SolidBrush(Color.Green)  '绿色刷子
        ' p7.Y is reused as the x position of the direction label, moved 70 pixels left when the
        ' angle is 90 or less.
        If Val(TextBox4.Text) > 90 Then
            p7.Y = p2.X
        Else
            p7.Y = p2.X - 70
        End If
        g3.DrawString("线路中线前进方向", fo, b, p7.Y, 16)
        g3.DrawString(TextBox4.Text + "°", fo, b, p1.X + 10, p1.Y - 22)
        ' In skew mode the top and bottom edges are shifted by 40 * ghbxq in opposite directions,
        ' so the outline becomes a parallelogram whose sides follow the centre line; otherwise a
        ' rectangle with a vertical line through its centre is drawn.
        If RadioButton2.Checked = True Then
            p3.X = p1.X - 70 + 40 * ghbxq : p3.Y = p1.Y + 40
            p4.X = p1.X - 70 - 40 * ghbxq : p4.Y = p1.Y - 40
            p5.X = p1.X + 70 - 40 * ghbxq : p5.Y = p1.Y - 40
            p6.X = p1.X + 70 + 40 * ghbxq : p6.Y = p1.Y + 40
        Else
            p3.X = p1.X - 70 : p3.Y = p1.Y + 40
            p4.X = p1.X - 70 : p4.Y = p1.Y - 40
            p5.X = p1.X + 70 : p5.Y = p1.Y - 40
            p6.X = p1.X + 70 : p6.Y = p1.Y + 40
            g3.DrawLine(p11, p1.X, p1.Y - 40, p1.X, p1.Y + 40)
        End If

        Dim pn() As Point = {p3, p4, p5, p6, p3}
        g3.DrawLines(p11, pn)
        g3.DrawLine(p11, 2, p4.Y, 11, p4.Y) : g3.DrawLine(p11, 2, p3.Y, 11, p3.Y)
        g3.DrawLine(p11, 8, p3.Y, 8, p4.Y)  '绘制前后距尺示范
        g3.DrawString(TextBox6.Text, fo, b, 9, p1.Y - 20)
        g3.DrawString(TextBox7.Text, fo, b, 9, p1.Y + 20) '标注前后距
        g3.DrawString(TextBox8.Text, fo, b, p1.X - 35, p1.Y - 13)
        g3.DrawString(TextBox9.Text, fo, b, p1.X + 35, p1.Y - 13) '标注左右距
        ' Corner labels match the offsets: even numbers sit on the TextBox6 side at the top, odd
        ' numbers on the TextBox7 side, 1 and 2 at left, 5 and 6 at right.
        g3.DrawString("1", fo, b, p3.X - 5, p3.Y + 2)
        g3.DrawString("2", fo, b, p4.X - 5, p4.Y - 13)
        g3.DrawString("4", fo, b, (p4.X + p5.X) / 2, (p4.Y + p5.Y) / 2 - 13)
        g3.DrawString("5", fo, b, p6.X, p6.Y + 2)
        g3.DrawString("6", fo, b, p5.X, p5.Y - 13)
        g3.DrawString("3", fo, b, (p3.X + p6.X) / 2, (p3.Y + p6.Y) / 2 + 2)
        n = -Val(TextBox4.Text)
        ' The sweep is the negated angle, so the arc turns counter-clockwise on screen from the
        ' horizontal axis.
        g3.DrawArc(p11, p1.X - 15, p1.Y - 15, 30, 30, 0, n)
        ' image1 is not disposed here because the picture box and 图片1 keep using it.
        g3.Dispose() : p11.Dispose() : b.Dispose() : fo.Dispose() : fmy.Dispose()
        PictureBox1.Image = image1
        图片1 = image1
    End Sub

    ''' <summary>
    ''' Clears the results and disables the exports so they cannot act on an empty grid.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        DataGridView1.Rows.Clear()
        Button5.Enabled = False
        Button7.Enabled = False
        展点到CADToolStripMenuItem.Enabled = False
    End Sub

    ''' <summary>
    ''' Saves the last sketch held in 图片1 as a JPEG.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaveFileDialog1.Filter = "图形文件|*.jpg"
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            图片1.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Jpeg)
            FileClose()
        End If
    End Sub

    ''' <summary>
    ''' The whole grid goes to the clipboard first; the PasteSpecial at A2 later pastes whatever the
    ''' clipboard then holds, so nothing may replace it in between.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim 桩号 As String
        Dim qszh, zzzh As String
        DataGridView1.SelectAll()
        Clipboard.Clear()
        Clipboard.SetDataObject(DataGridView1.GetClipboardContent)
        Dim myExcel As Excel.Application = New Excel.ApplicationClass
        Dim myBook As Excel.Workbook = myExcel.Workbooks.Add
        Dim mySheet As Excel.Worksheet = myBook.Worksheets("sheet1")
        If CheckBox1.Checked = False Then
            桩号 = Format(Val(TextBox5.Text) - 1000 * Int(Val(TextBox5.Text) / 1000), "000.###")
            桩号 = Form2.ComboBox1.Text & Int(Val(TextBox5.Text) / 1000) & "+" & 桩号
            myExcel.Cells(1, 1) = 桩号 + TextBox10.Text + "角点坐标计算表"
        Else '批量计算
            qszh = Format(Val(TextBox1.Text) - 1000 * Int(Val(TextBox1.Text) / 1000), "000.###")
            qszh = Form2.ComboBox1.Text & Int(Val(TextBox1.Text) / 1000) & "+" & qszh
            zzzh = Format(Val(TextBox2.Text) - 1000 * Int(Val(TextBox2.Text) / 1000), "000.###")
            zzzh = Form2.ComboBox1.Text & Int(Val(TextBox2.Text) / 1000) & "+" & zzzh
            myExcel.Cells(1, 1) = qszh + "~" + zzzh + TextBox10.Text + "角点坐标计算表"
        End If
        SaveFileDialog1.Filter = "Excel 2003 .xls文件|*.xls"
        ' The title text in A1 is offered as the file name.
        SaveFileDialog1.FileName = myExcel.Cells(1, 1).value
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' xlExcel8 writes the .xls format named in the filter.
            myBook.SaveAs(SaveFileDialog1.FileName, Excel.XlFileFormat.xlExcel8, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Excel.XlSaveAsAccessMode.xlNoChange, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value)
        Else '选择取消后关闭本程序打开的EXCEL,否则EXCEL被激活，其他进程运行很慢。
            ' On cancel the workbook is closed unsaved and Excel is quit before the references are
            ' released.
            myBook.Close(False)
            myExcel.Quit()
            gcExcel(myExcel, myBook, mySheet)
            Exit Sub
        End If
        myExcel.Visible = True
        myExcel.Cells.Select()
        With myExcel.Selection.Font
            .Name = "宋体" : .Size = 10.5
        End With
        myExcel.Selection.Font.Bold = False
        ' Columns D and E hold the X and Y values and are shown with three decimals.
        myExcel.Columns("D:E").NumberFormatLocal = "0.000_ "
        myExcel.Range("A2").Select()
        myExcel.ActiveSheet.PasteSpecial(Format:="文本", Link:=False, DisplayAsIcon:=False)

        myExcel.Columns("A:A").ColumnWidth = 7.88
        myExcel.Columns("D:E").Select()
        myExcel.Selection.ColumnWidth = 12 '单元格宽度
        myExcel.Columns("F:F").ColumnWidth = 17.75
        myExcel.Rows("1:1").RowHeight = 21
        ' The title in A1 is merged across the six data columns A to F.
        myExcel.Range("A1:F1").Select()
        myExcel.Selection.Merge() '合并单元格

        myExcel.Cells.Select()
        With myExcel.Selection
            .HorizontalAlignment = 3 '水平居中方式
            .VerticalAlignment = 2 '垂直居中方式
            .WrapText = False
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
        End With
        myExcel.Range("A1:F1").Select()
        With myExcel.Selection.Font
            .Name = "宋体" : .Size = 16
            .Strikethrough = False : .Superscript = False
            .Subscript = False : .OutlineFont = False
            .Shadow = False
        End With
        myExcel.Selection.Font.Bold = True
        myExcel.Rows("1:1").RowHeight = 34.5
        ' Saving again stores the pasted data and formatting in the file chosen above.
        myBook.Save()
        '释放内存，否则不管有多少组成果，只有一个excel存在于任务管理器进程中，其余都被清除。
        gcExcel(myExcel, myBook, mySheet)
        System.GC.Collect()
        KillProcess("Excel.exe")
    End Sub
    ''' <summary>
    ''' Every process returned for the given name is handled, one after another, whether or not this
    ''' form started it.
    ''' </summary>
    Public Sub KillProcess(ByVal processName As String)
        ' 获得进程对象，以用来操作
        Dim myProcesses() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName(processName)
        Dim myProcess As System.Diagnostics.Process
        For Each myProcess In myProcesses
            '用CloseMainWindow结束进程时，该进程已经响应，可以有时间处理未保存数据。
            If (myProcess.CloseMainWindow() = False) Then
                '如果发送关闭主窗口命令失败，则强制进程终止
                myProcess.Kill()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Releases the three COM references only when xlApp is a COM object; callers pass the workbook
    ''' and sheet of that same application.
    ''' </summary>
    Private Sub gcExcel(ByVal xlApp As Excel.Application, ByVal xlbook As Excel.Workbook, ByVal xlsheet As Excel.Worksheet)
        If xlApp IsNot Nothing AndAlso Runtime.InteropServices.Marshal.IsComObject(xlApp) Then
            Runtime.InteropServices.Marshal.ReleaseComObject(xlApp)
            Runtime.InteropServices.Marshal.ReleaseComObject(xlbook)
            Runtime.InteropServices.Marshal.ReleaseComObject(xlsheet)
            xlApp = Nothing
            xlbook = Nothing
            xlsheet = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Copies only the currently selected cells.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Clipboard.Clear()
        Clipboard.SetDataObject(DataGridView1.GetClipboardContent)
    End Sub

    ''' <summary>
    ''' Blanks the selected cells without removing rows, so the six-rows-per-station layout stays in
    ''' place.
    ''' </summary>
    Private Sub 清除内容ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 清除内容ToolStripMenuItem.Click
        For i As Integer = 0 To DataGridView1.SelectedCells.Count - 1
            DataGridView1.SelectedCells(i).Value = ""
        Next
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

    ''' <summary>
    ''' 计算起点 and 计算终点 are shown rounded to three decimals as the range offered for input.
    ''' </summary>
    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label12.Text = "根据参数,计算范围:" & Math.Round(计算起点, 3) & "至" & Math.Round(计算终点, 3)
    End Sub
End Class
