''' <summary>附合导线平差, 绘线路平面图 and Form12 断面成图.</summary>
Public Class 平差与绘图测试
    <Fact>
    Sub 附合导线平差平均分配角度闭合差按边长分配坐标闭合差()
        ' Each of the five angles is 2″ too large and side P1→P2 is 0.05 m too long.
        path1 = 新项目("导线点参数.txt", "点名,观测角,边长,X,Y|B,,,5000,5000|A,198.26078158,212.1320,5200,5100|P1,210.57515235,206.2053,,|P2,149.02124765,212.1320,,|P3,153.26078158,158.1139,,|C,147.31457078,,5700,5650|D,,,5900,5600")
        Using 应答 As New 对话框应答()
            项目.Forms.Form1.附合导线平差ToolStripMenuItem.PerformClick()
            ' The message is matched whole: 10.0″ is the five 2″ excesses added, and the
            ' coordinate closure and 1/15781 are checked with their printed rounding.
            Assert.Equal("角度闭合差：10.0″" & vbCrLf & "fx=0.012  fy=0.048  f=0.050" & vbCrLf & "相对闭合差：1/15781", 应答.消息.Single())
        End Using
        ' The result file lists A, the three new points and C; the orientation points B and D are
        ' left out, and A and C keep their given coordinates.
        Assert.Equal({"点名,X,Y", "A,5200.000,5100.000", "P1,5349.997,5249.987", "P2,5400.006,5450.023", "P3,5550.002,5600.010", "C,5700.000,5650.000"},
                     File.ReadAllLines(Path.Combine(path1, "导线平差成果.txt")))
    End Sub

    <Fact>
    Sub 线路平面图每5米一点并在整百米处注断链后的桩号()
        打开项目(交点法平面, "断前里程,断后里程|800,810")
        项目.Forms.Form1.绘线路平面图ToolStripMenuItem.PerformClick()
        Dim 实体 As List(Of AcadEntity) = CType(acadApp, AcadApplication).ActiveDocument.ModelSpace.Items
        Dim 线() As Double = 实体.Single(Function(e) e.Kind = "Polyline").Points
        ' 220 vertices means one every 5 m from 0; vertex 219 is checked against the point at
        ' Math.Min(1095, 计算终点), so it may be the route's end.
        Assert.Equal(2 * 220, 线.Length)
        For Each 里程 As Integer In {100, 219}
            k = Math.Min(5 * 里程, 计算终点)
            项目.Forms.Form1.交点法中桩坐标()
            ' Each vertex is stored as (d, c), the Y coordinate before X.
            Assert.Equal({d, c}, {线(2 * 里程), 线(2 * 里程 + 1)})
        Next
        ' Labels fall at each 100 m of continuous chainage and show the displayed one, so past the
        ' 800 to 810 break continuous 900 and 1000 read DK0+910 and DK1+010.
        Assert.Equal({"DK0+000", "DK0+100", "DK0+200", "DK0+300", "DK0+400", "DK0+500", "DK0+600", "DK0+700", "DK0+800", "DK0+910", "DK1+010"},
                     实体.Where(Function(e) e.Kind = "Text").Select(Function(e) e.Text))
    End Sub

    <Fact>
    Sub 隧道断面成图画出实测断面和设计轮廓()
        ' A straight, a half circle of R 5 turning right, a spiral, then from corners the road
        ' surface and a quarter circle of R 2 setting out at 45°30′.
        Dim 文件夹 As String = 打开项目(交点法平面, 无断链, "隧道参数.txt", "单线,5,0|0,-5,0,0,0,3|3,-5,0,5,5,15.7079633|3,5,180,0,10,2|0.5,-5,90,0,0,10|0.5,5,45.30,2,2,3.14159265")
        ' Field 0 is the chainage 10, field 1 is 0, and five offset, height pairs follow, from
        ' (-5, 0) over (0, 8) to (5, 0).
        File.WriteAllText(Path.Combine(文件夹, "断面测量保存数据.txt"), "10,0,-5,0,-5,3,0,8,5,3,5,0" & vbCrLf)
        项目.Forms.Form1.断面成图ToolStripMenuItem.PerformClick()
        Dim 窗体 As Form12 = 项目.Forms.Form12
        ' A hidden MDI child never loads by itself.
        GetType(Form).GetMethod("OnLoad", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(窗体, {EventArgs.Empty})
        窗体.OpenFileDialog1.InitialDirectory = 文件夹
        Using 应答 As New 对话框应答()
            点击(窗体.Button1)
            ' Without a section type chosen the click only reports 未选择断面; 单线 then matches the
            ' first field of 隧道参数.txt.
            Assert.Equal("未选择断面", 应答.消息.Single())
        End Using
        窗体.ComboBox2.SelectedItem = "单线"
        Using New 对话框应答()
            点击(窗体.Button1)
        End Using
        Dim 实体 As List(Of AcadEntity) = CType(acadApp, AcadApplication).ActiveDocument.ModelSpace.Items
        Assert.Equal({"Spline 实测线", "Text 里程", "Line 设计线", "Arc 设计线", "Spline 设计线", "Line 设计线", "Arc 设计线"}, 实体.Select(Function(e) e.Kind & " " & e.Layer))
        ' The measured points keep their offsets, are raised by 10 and get a z of 0.
        Assert.Equal({-5, 10, 0, -5, 13, 0, 0, 18, 0, 5, 13, 0, 5, 10, 0}, 实体(0).Points)
        Assert.Equal({-5, 10, 0, -5, 13, 0}, 实体(2).Points.Select(Function(v) Math.Round(v, 2)))
        ' The half circle of R 5 has its centre at (0, 13) and runs from 0 to π.
        Assert.Equal({0, 13, 0, 5, 0, 3.14}, 实体(3).Points.Concat({实体(3).Radius, 实体(3).StartAngle, 实体(3).EndAngle}).Select(Function(v) Math.Round(v, 2)))
        Assert.Equal(AcColor.acMagenta, 实体(3).color)
        Assert.Equal({-5, 10.5, 0, 5, 10.5, 0}, 实体(5).Points.Select(Function(v) Math.Round(v, 2)))
        ' The quarter circle of R 2 spans 2.3475 - 0.7767 = 1.5708 radians, that is π/2.
        Assert.Equal({6.4, 9.07, 0, 2, 0.7767, 2.3475}, 实体(6).Points.Select(Function(v) Math.Round(v, 2)).Concat({实体(6).Radius, 实体(6).StartAngle, 实体(6).EndAngle}.Select(Function(v) Math.Round(v, 4))))
    End Sub
End Class
