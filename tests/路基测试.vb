''' <summary>路基: 路基参数读取, Form10 挖填边坡测量 and Form2 横断面绘图, on the 交点法 project's first straight (north).</summary>
Public Class 路基测试
    ' Fill 13 wide, cut 12, median 1, shoulder 1, cross slope -0.02, structure 0.5; two fill steps,
    ' one cut step a side, each side with its own numbers.
    Private Shared ReadOnly 路基文件() As String = {
        "路基参数.txt", "设计高点距中心,挖方半宽,填方半宽,结构层厚,左填,右填,左挖,右挖,备用,横坡变化,加宽变化|0,12,13,0.5,2,2,1,1,0,1,1",
        "左路幅参数.txt", "序号,里程,加宽,隔离带,路基横坡,路肩宽度|1,0,0,1,-0.02,1|2,1000,0,1,-0.02,1",
        "右路幅参数.txt", "序号,里程,加宽,隔离带,路基横坡,路肩宽度|1,0,0,1,-0.02,1|2,1000,0,1,-0.02,1",
        "左幅填方参数.txt", "序号,里程,h1,m1,w2,h2,m2|1,0,2,1.5,1,8,1.75|2,1000,2,1.5,1,8,1.75",
        "右幅填方参数.txt", "序号,里程,h1,m1,w2,h2,m2|1,0,3,2,2,8,1.75|2,1000,3,2,2,8,1.75",
        "左幅挖方参数.txt", "序号,里程,水沟宽,w1,h1,m1,水沟深|1,0,0.6,1,6,0.75,0.5|2,1000,0.6,1,6,0.75,0.5",
        "右幅挖方参数.txt", "序号,里程,水沟宽,w1,h1,m1,水沟深|1,0,0.8,2,6,1,0.6|2,1000,0.8,2,6,1,0.6"}

    Private Function 打开路基项目() As String
        Dim 文件夹 As String = 打开项目(交点法平面, 无断链, 路基文件)
        项目.Forms.Form1.绘断面图ToolStripMenuItem.PerformClick()
        Return 文件夹
    End Function

    <Fact>
    Sub 挖填边坡测量给出路面填方坡和挖方坡上的设计高()
        打开路基项目()
        Assert.Equal({2, 2, 2, 2, 2, 2}, {n11, n12, n13, n14, n15, n16})
        项目.Forms.Form1.挖填边坡测量ToolStripMenuItem.PerformClick()
        Dim 表格 As DataGridView = 项目.Forms.Form10.DataGridView1
        表格.Rows.Clear()
        ' At 100 the design centre height is 102; Y = 1000 + offset.
        For Each 测点 As Double() In {({-6, 101.7}), ({-20, 97.0}), ({15, 99.0}), ({-14, 104.0}), ({16, 105.0})}
            表格.Rows.Add(Nothing, 1100, 1000 + 测点(0), 测点(1))
        Next
        点击(项目.Forms.Form10.Button1)
        ' Surface: -0.5 - 5 × 0.02. Left fill: shoulder -0.75 at 13, 2 down over 3, 1 flat, then
        ' 1:1.75. Right fill: 1:2. Left cut: ditch 0.6, 1 flat at -0.73 from 13.6, then 1:0.75.
        ' Right cut: ditch 0.8, 2 flat from 12.8, then 1:1.
        Dim 设计高() As Double = {-0.6, -2.75 - 3 / 1.75, -0.75 - 1, -0.73 + 0.4 / 0.75, -0.73 + 1.2}
        For r As Integer = 0 To 4
            Assert.Equal(100.0, CDbl(单元格(表格, r, 4)), 3)
            Dim 设计Z As Double = Math.Round(102 + 设计高(r), 3)
            Assert.Equal(设计Z, CDbl(单元格(表格, r, 6)), 3)
            Assert.Equal(Math.Round(CDbl(单元格(表格, r, 3)) - 设计Z, 3), CDbl(单元格(表格, r, 7)), 3)
        Next
    End Sub

    <Fact>
    Sub 横断面绘图画出地面线中线设计断面和里程()
        Dim 文件夹 As String = 打开路基项目()
        Dim 断面文件 As String = Path.Combine(文件夹, "断面测量保存数据.txt")
        File.WriteAllLines(断面文件, {"100,0,-30,99,-10,100,0,100,10,100,30,106", "200,0,-30,110,-10,107,0,106,10,107,30,110"})
        项目.Forms.Form1.横断面绘图ToolStripMenuItem.PerformClick()
        项目.Forms.Form1.OpenFileDialog1.InitialDirectory = 文件夹
        Using New 对话框应答()
            点击(项目.Forms.Form2.Button1)
        End Using
        Dim 实体 As List(Of AcadEntity) = CType(acadApp, AcadApplication).ActiveDocument.ModelSpace.Items
        Dim 画出 = 实体.Select(Function(e) e.Kind & " " & e.Layer & " " & e.Text & " " & String.Join(",", e.Points.Select(Function(v) Math.Round(v, 3)))).ToList()
        ' Section 1 (fill, design height 102) at 中心Y 10, section 2 (cut, 104) at 中心Y 20.
        Assert.Equal({
            "Polyline 实测线  -30,7,-10,8,0,8,10,8,30,14",
            "Polyline 设计线  0,9.5,-1,9.5,-12,9.28,-13,9.25,-13,9.25,-16,7.25,-17,7.25,-31,-0.75",
            "Polyline 设计线  0,9.5,1,9.5,12,9.28,13,9.25,13,9.25,19,6.25,21,6.25,35,-1.75",
            "Line 设计线  0,11.5,0,0,6,0",
            "Text 里程 DK0+100 0,4.4,0",
            "Polyline 实测线  -30,26,-10,23,0,22,10,23,30,26",
            "Polyline 设计线  0,19.5,-1,19.5,-11,19.3,-12,19.27,-12,18.77,-12.6,18.77,-12.6,19.27,-13.6,19.27,-18.1,25.27",
            "Polyline 设计线  0,19.5,1,19.5,11,19.3,12,19.27,12,18.67,12.8,18.67,12.8,19.27,14.8,19.27,20.8,25.27",
            "Line 设计线  0,17.5,0,0,24,0",
            "Text 里程 DK0+200 0,15.9,0"}, 画出)
    End Sub
End Class
