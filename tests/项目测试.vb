''' <summary>The start, and the project menu: 打开, 新建, 编辑 through Form7 and Form9, 帮助.</summary>
Public Class 项目测试
    <Fact>
    Sub 启动时关于窗体显示在主窗体内然后日期检查关闭主窗体()
        项目.Forms.Form1 = Nothing
        Dim 主窗体 As Form = Nothing
        ' VisibleChanged fires when Form11 is shown and again if it is hidden, so 主窗体 holds the
        ' MdiParent seen at the latest change.
        AddHandler 项目.Forms.Form11.VisibleChanged, Sub(s, e) 主窗体 = CType(s, Form).MdiParent
        ' Main runs the whole application start synchronously with no arguments and returns only
        ' after that run has ended.
        Global.道路速测内业处理.My.MyApplication.Main({})
        ' The ended run leaves its quit message behind; taken here, it ends no later test's dialog.
        Application.DoEvents()
        ' The About form was shown inside a Form1, and that same Form1 was disposed by the time
        ' Main returned.
        Assert.IsType(Of Form1)(主窗体)
        Assert.True(主窗体.IsDisposed)
    End Sub

    <Fact>
    Sub 打开读取平面断链和竖曲线参数()
        打开项目(交点法平面, "断前里程,断后里程|800,810")
        ' These values follow from the 交点法平面 fixture together with the single 800→810 chain row.
        Assert.Equal(1, jsff)
        Assert.Equal(0.0, 计算起点)
        Assert.Equal(1093.697, 计算终点, 3)
        Assert.Equal(1, n2)
        Assert.Equal(4, n3)
    End Sub

    <Fact>
    Sub 竖曲线在凸形和凹形曲线内加抛物线改正()
        打开项目(交点法平面, 无断链)
        k = 280 : 项目.Forms.Form1.标高()
        Assert.Equal(105.6 - 0.15, gaochen, 3)
        k = 760 : 项目.Forms.Form1.标高()
        ' At 760 the expected height adds a squared term, (100/3 − 10)² / 4000 ≈ 544.4 / 4000 ≈
        ' 0.136, to 100.2.
        Assert.Equal(100.2 + (100 / 3 - 10) ^ 2 / 4000, gaochen, 3)
        k = 500 : 项目.Forms.Form1.标高()
        ' At 500 the expected height is linear only, 106 − 200/75 ≈ 103.333, with no squared term.
        Assert.Equal(106 - 200 / 75, gaochen, 3)
    End Sub

    <Fact>
    Sub 新建输入参数保存后编辑读回并原样保存()
        Dim 文件夹 As String = 新项目()
        path3 = 文件夹
        ' Dialogs raised inside this block are answered by 对话框应答, so the folder and confirmation
        ' prompts don't wait for a user.
        Using New 对话框应答()
            项目.Forms.Form1.新建.PerformClick()
            Assert.Equal(文件夹, path4)
            项目.Forms.Form7.ListBox1.SelectedItem = "交点法平面参数"
            点击(项目.Forms.Form7.Button1)
            Dim 表格 As DataGridView = 项目.Forms.Form9.DataGridView1
            Assert.Equal("输入交点法平面参数", 项目.Forms.Form9.Text)
            表格.Rows.Add("起点里程", "起点X", "起点Y", "终点X", "终点Y")
            表格.CurrentCell = 表格.Item(0, 1)
            ' The paste starts at the current cell, row 1 column 0, so the header row added just
            ' above stays as row 0; cells are split on tabs and rows on CRLF.
            Clipboard.SetText("0" & vbTab & "1000" & vbTab & "1000" & vbTab & "2019.615" & vbTab & "1300" & vbCrLf & "交点X" & vbTab & "交点Y" & vbTab & "缓和曲线1" & vbTab & "缓和曲线2" & vbTab & "半径" & vbCrLf & "1500" & vbTab & "1000" & vbTab & "60" & vbTab & "60" & vbTab & "500" & vbCrLf)
            项目.Forms.Form9.粘贴ToolStripMenuItem.PerformClick()
            点击(项目.Forms.Form9.Button3)
        End Using
        Dim 文件 As String = Path.Combine(文件夹, "平面参数.txt")
        ' Each grid row is saved as one comma-joined line, header rows included.
        Assert.Equal({"起点里程,起点X,起点Y,终点X,终点Y", "0,1000,1000,2019.615,1300", "交点X,交点Y,缓和曲线1,缓和曲线2,半径", "1500,1000,60,60,500"}, File.ReadAllLines(文件))
        Dim 原文() As Byte = File.ReadAllBytes(文件)
        ' Empty cells between filled ones keep their commas.
        Dim 导线 As String = Path.Combine(文件夹, "导线点参数.txt")
        File.WriteAllLines(导线, {"点名,观测角,边长,X,Y", "B,,,5000,5000"}, Text.Encoding.Default)
        path3 = 文件夹
        Using New 对话框应答()
            项目.Forms.Form1.编辑BToolStripMenuItem.PerformClick()
            项目.Forms.Form7.ListBox1.SelectedItem = "交点法平面参数"
            点击(项目.Forms.Form7.Button1)
            Assert.Equal("编辑交点法平面参数", 项目.Forms.Form9.Text)
            ' The four lines read back from the file, plus one more row that the grid counts.
            Assert.Equal(5, 项目.Forms.Form9.DataGridView1.RowCount)
            点击(项目.Forms.Form9.Button3)
            项目.Forms.Form7.ListBox1.SelectedItem = "导线点参数"
            点击(项目.Forms.Form7.Button1)
            点击(项目.Forms.Form9.Button3)
        End Using
        ' Opening and saving again without changes must reproduce the file byte for byte.
        Assert.Equal(原文, File.ReadAllBytes(文件))
        Assert.Equal({"点名,观测角,边长,X,Y", "B,,,5000,5000"}, File.ReadAllLines(导线, Text.Encoding.Default))
    End Sub

    <Fact>
    Sub 删除插入粘贴作用于当前行()
        项目.Forms.Form9.DataGridView1.ColumnCount = 3
        Dim f5 = 项目.Forms.Form5, f6 = 项目.Forms.Form6, f9 = 项目.Forms.Form9
        ' Each entry is a grid followed by its delete, insert and paste menu items, tested the
        ' same way on Form9, Form5 and Form6.
        For Each 表格与菜单 In {({f9.DataGridView1, f9.删除一行ToolStripMenuItem, f9.插入一行ToolStripMenuItem, f9.粘贴ToolStripMenuItem}),
                               ({f5.DataGridView1, f5.删除一行ToolStripMenuItem, f5.插入一行ToolStripMenuItem, f5.ToolStripMenuItem2}),
                               ({f6.DataGridView1, f6.删除一行ToolStripMenuItem, f6.插入一行ToolStripMenuItem, f6.ToolStripMenuItem2})}
            Dim 表格 As DataGridView = 表格与菜单(0)
            表格.Rows.Clear()
            For Each 文字 As String In {"a", "b", "c"}
                表格.Rows.Add(文字)
            Next
            表格.CurrentCell = 表格.Item(0, 1)
            表格与菜单(1).PerformClick()
            Assert.Equal("c", 单元格(表格, 1, 0))
            表格与菜单(2).PerformClick()
            Assert.Equal("", 单元格(表格, 1, 0))
            Assert.Equal("c", 单元格(表格, 2, 0))
            表格.CurrentCell = 表格.Item(1, 2)
            ' The paste begins at row 2 column 1, so c in column 0 survives and the second
            ' clipboard line lands in row 3 under the same columns.
            Clipboard.SetText("x" & vbTab & "y" & vbCrLf & "z" & vbTab & "w" & vbCrLf)
            表格与菜单(3).PerformClick()
            Assert.Equal({"c", "x", "y"}, {单元格(表格, 2, 0), 单元格(表格, 2, 1), 单元格(表格, 2, 2)})
            Assert.Equal({"z", "w"}, {单元格(表格, 3, 1), 单元格(表格, 3, 2)})
        Next
    End Sub

    <Fact>
    Sub 帮助在主窗体内显示关于()
        项目.Forms.Form1.帮助.PerformClick()
        Assert.Same(项目.Forms.Form1, 项目.Forms.Form11.MdiParent)
    End Sub
End Class
