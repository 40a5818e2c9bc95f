''' <summary>测量计算: Form3 计算坐标, Form6 计算桩号, Form5 结构物角点; saving through Excel and 展点到CAD.</summary>
Public Class 测量计算测试
    ''' <summary>
    ''' Chainage and offset through Form3 to X, Y, then those X, Y through Form6 back; gives both grids.
    ''' </summary>
    Private Function 坐标与桩号往返(ByVal 桩号偏距 As Double(,)) As DataGridView()
        项目.Forms.Form1.计算坐标ToolStripMenuItem.PerformClick()
        ' Column 0 is left empty; Form3 numbers the rows itself and fills columns 3 to 6.
        Dim 坐标表 As DataGridView = 项目.Forms.Form3.DataGridView1
        坐标表.Rows.Clear()
        For r As Integer = 0 To 桩号偏距.GetUpperBound(0)
            坐标表.Rows.Add(Nothing, 桩号偏距(r, 0), 桩号偏距(r, 1))
        Next
        点击(项目.Forms.Form3.Button1)
        项目.Forms.Form1.计算桩号ToolStripMenuItem.PerformClick()
        Dim 桩号表 As DataGridView = 项目.Forms.Form6.DataGridView1
        桩号表.Rows.Clear()
        For r As Integer = 0 To 桩号偏距.GetUpperBound(0)
            桩号表.Rows.Add(Nothing, Nothing, Nothing, 单元格(坐标表, r, 3), 单元格(坐标表, r, 4))
        Next
        点击(项目.Forms.Form6.Button3)
        For r As Integer = 0 To 桩号偏距.GetUpperBound(0)
            ' The round trip must return each chainage and offset within 1 mm, and both grids must
            ' show the same design height text in column 5.
            Assert.InRange(Math.Abs(CDbl(单元格(桩号表, r, 1)) - 桩号偏距(r, 0)), 0, 0.001)
            Assert.InRange(Math.Abs(CDbl(单元格(桩号表, r, 2)) - 桩号偏距(r, 1)), 0, 0.001)
            Assert.Equal(单元格(坐标表, r, 5), 单元格(桩号表, r, 5))
        Next
        Return {坐标表, 桩号表}
    End Function

    ''' <summary>
    ''' A point 20 m past the route end at 端点里程 (向外 = 1 past the far end, -1 before the
    ''' start) and 3 m to the side takes that end's chainage in 计算桩号.
    ''' </summary>
    Private Sub 路线外的点取端点桩号(ByVal 端点里程 As Double, ByVal 向外 As Integer)
        k = 端点里程
        If jsff = 1 Then 项目.Forms.Form1.交点法中桩坐标() Else 项目.Forms.Form1.线元法积分计算()
        ' The point lies 20 m along the bearing w beyond the end (or before the start when 向外 is
        ' -1) and 3 m to the right, so its straight distance from the end point is √(20² + 3²) =
        ' √409 ≈ 20.22.
        x = c + 向外 * 20 * Math.Cos(w) + 3 * Math.Cos(w + Math.PI / 2)
        y = d + 向外 * 20 * Math.Sin(w) + 3 * Math.Sin(w + Math.PI / 2)
        Dim 主窗体 As Form1 = 项目.Forms.Form1
        ' 计算桩号 runs on another task so that the test fails after 10 s instead of hanging when no
        ' chainage is found.
        Assert.True(Threading.Tasks.Task.Run(AddressOf 主窗体.计算桩号).Wait(10000))
        Assert.Equal(端点里程, k, 3)
        ' The end's chainage is kept and the offset is the full distance to the end point, not the
        ' 3 m.
        Assert.Equal(Math.Sqrt(409), Math.Abs(m), 3)
    End Sub

    <Fact>
    Sub 交点法缓和曲线与圆曲线上坐标与桩号互算()
        打开项目(交点法平面, 无断链)
        Dim 坐标表 As DataGridView = 坐标与桩号往返({{100, -5}, {360, 3}, {500, -7.5}, {640, 10}, {900, 0}})(0)
        ' At chainage 100, 5 m left of a route heading north from (1000, 1000) lies at (1100,
        ' 995); the height is 100 + 100 × 6/300 = 102 and the bearing 0°.
        Assert.Equal({"1", "1100.000", "995.000", "102", "0°00′00.0″"}, {0, 3, 4, 5, 6}.Select(Function(列) 单元格(坐标表, 0, 列)))
        ' Chainage 900 lies past the 30° right turn, so the bearing reads 30°.
        Assert.Equal("30°00′00.0″", 单元格(坐标表, 4, 6))
        路线外的点取端点桩号(计算终点, 1)
    End Sub

    <Fact>
    Sub 线元法各线元上坐标与桩号互算()
        打开项目(线元法平面, 无断链)
        ' The 线元法 route starts at 500 and its five elements add 100 + 50 + 80 + 50 + 100 = 380 m,
        ' ending at 880.
        Assert.Equal({500.0, 880.0}, {计算起点, 计算终点})
        Dim 坐标表 As DataGridView = 坐标与桩号往返({{550, 0}, {620, -3}, {680, 6}, {760, -2}, {850, 5}})(0)
        ' Chainage 550 is 50 m from (2000, 3000) on the first element, whose bearing stays 45°30′
        ' as column 6 shows: 2000 + 50 cos 45.5° = 2035.045 and 3000 + 50 sin 45.5° = 3035.663.
        Assert.Equal({"2035.045", "3035.663", "45°30′00.0″"}, {3, 4, 6}.Select(Function(列) 单元格(坐标表, 0, 列)))
        路线外的点取端点桩号(500, -1)
    End Sub

    <Fact>
    Sub 断链后的显示桩号换算为连续里程()
        打开项目(交点法平面, "断前里程,断后里程|800,810")
        ' The shown 900 lies past the 800 to 810 break and is checked against continuous 890; the
        ' shown 700 lies before it and stays 700.
        Dim 坐标表 As DataGridView = 坐标与桩号往返({{900, 2}, {700, 2}})(0)
        For Each 行 As Integer() In {({0, 890}), ({1, 700})}
            k = 行(1)
            项目.Forms.Form1.交点法中桩坐标()
            Assert.Equal(Format(Math.Round(c + 2 * Math.Cos(w + Math.PI / 2), 3), "0.000"), 单元格(坐标表, 行(0), 3))
        Next
    End Sub

    ''' <summary>Saves the grid through Excel into a new folder and puts it into AutoCAD; gives the saved lines.</summary>
    Private Function 保存并展点(ByVal 表格 As DataGridView, ByVal 对话框 As SaveFileDialog, ByVal 保存 As Button, ByVal 展点 As Button) As String()
        对话框.InitialDirectory = 新项目()
        ' Cancelling the save leaves another spreadsheet program of the user's running.
        Dim 用户程序 As String = Path.Combine(新项目(), "EXCEL")
        ' A copy of /bin/sleep named EXCEL runs for 60 s as the user's program; cancelling the
        ' save must leave it alive and write no file.
        Process.Start("cp", "/bin/sleep " & 用户程序).WaitForExit()
        Using 用户的Excel As Process = Process.Start(用户程序, "60")
            Using New 对话框应答(取消:=True)
                点击(保存)
            End Using
            Assert.False(用户的Excel.HasExited)
            用户的Excel.Kill()
        End Using
        Assert.Empty(Directory.GetFiles(对话框.InitialDirectory))
        Using New 对话框应答()
            点击(保存)
        End Using
        ' A confirmed save writes exactly one file, and every filled row must appear in some line
        ' with its column 3 and its last column.
        Dim 行() As String = File.ReadAllLines(Directory.GetFiles(对话框.InitialDirectory).Single())
        For r As Integer = 0 To 表格.RowCount - 1
            If Not 表格.Rows(r).IsNewRow Then Assert.Contains(行, Function(文字) 文字.Contains(单元格(表格, r, 3)) AndAlso 文字.Contains(单元格(表格, r, 表格.ColumnCount - 1)))
        Next
        点击(展点)
        Dim 实体 As List(Of AcadEntity) = CType(acadApp, AcadApplication).ActiveDocument.ModelSpace.Items
        Dim 点 = 实体.Where(Function(e) e.Kind = "Point").ToList()
        ' 展点 adds one point per filled row, at (column 4, column 3, 0), the Y value first, and the
        ' first text drawn is row 0's column 0.
        Assert.Equal(表格.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow), 点.Count)
        Assert.Equal({CDbl(单元格(表格, 0, 4)), CDbl(单元格(表格, 0, 3)), 0}, 点(0).Points)
        Assert.Equal(单元格(表格, 0, 0), 实体.First(Function(e) e.Kind = "Text").Text)
        Return 行
    End Function

    <Fact>
    Sub 结构物角点保存到Excel并展点到CAD()
        打开项目(交点法平面, 无断链)
        项目.Forms.Form1.结构物角点ToolStripMenuItem.PerformClick()
        Dim 窗体 As Form5 = 项目.Forms.Form5
        窗体.TextBox5.Text = "400.5"
        点击(窗体.Button3)
        ' A single chainage gives six corner rows, all carrying 400.5.
        Assert.Equal({"400.5"}, 窗体.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) 单元格(窗体.DataGridView1, r.Index, 1)).Distinct())
        Assert.Equal(6, 窗体.DataGridView1.RowCount)
        Dim 行() As String = 保存并展点(窗体.DataGridView1, 窗体.SaveFileDialog1, 窗体.Button5, 窗体.Button7)
        ' The saved file's first line is the title built from the shown chainage.
        Assert.Equal("DK0+400.5角点坐标计算表", 行(0).Trim())
        ' Batch mode steps by half a metre.
        窗体.CheckBox1.Checked = True
        窗体.TextBox1.Text = "100" : 窗体.TextBox2.Text = "101" : 窗体.TextBox3.Text = "0.5"
        点击(窗体.Button3)
        ' From 100 to 101 in steps of 0.5 gives the three chainages 100, 100.5 and 101.
        Assert.Equal({100, 100.5, 101}, 窗体.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) Val(单元格(窗体.DataGridView1, r.Index, 1))).Distinct())
        窗体.TextBox3.Text = ""
        Using 应答 As New 对话框应答()
            点击(窗体.Button3)
            ' An empty step box counts as a zero step and is refused with a message.
            Assert.Equal("步长不能为零！" & vbCrLf & "请重新输入", 应答.消息.Single())
        End Using
        ' A 线元法 route starts at 500.
        打开项目(线元法平面, 无断链)
        窗体.CheckBox1.Checked = False
        窗体.TextBox5.Text = "490"
        Using 应答 As New 对话框应答()
            点击(窗体.Button3)
            ' 490 lies before the 线元法 route's start at 500, so it is refused.
            Assert.Equal("里程超出了线路起止里程！" & vbCrLf & "请重新输入", 应答.消息.Single())
        End Using
    End Sub

    <Fact>
    Sub 计算桩号结果保存到Excel并展点到CAD()
        打开项目(交点法平面, 无断链)
        坐标与桩号往返({{200, 1}, {450, -2}})
        Dim 行() As String = 保存并展点(项目.Forms.Form6.DataGridView1, 项目.Forms.Form6.SaveFileDialog1, 项目.Forms.Form6.Button5, 项目.Forms.Form6.Button7)
        ' The saved file here opens with the title 桩号计算表.
        Assert.Equal("桩号计算表", 行(0).Trim())
    End Sub
End Class
