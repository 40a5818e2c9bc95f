' Reads named parameter sets from a text file, builds a table of line elements for the chosen set,
' and draws each measured cross-section in AutoCAD with a chainage label and the set's design
' outline. The form load lists set names, and choosing one in ComboBox2 fills the per-element
' arrays, which Button1 needs first. 线元法积分计算 and 辛普生公式 exchange values through shared variables
' such as i, k, c, d, w and r: the caller sets k, then reads c, d and w (the position and heading
' at k). Button1 places each section in a grid cell and offsets the ground points and the design
' outline by that cell's centre.
Imports Autodesk.AutoCAD.Interop.Common

Public Class Form12
    ''' <summary>
    ''' Per-element arrays indexed 0 to sdxygs: start x, start y, azimuth in degrees, start radius,
    ''' end radius, length, and the element's running start (sdxyk) and end (sdxyzd) along the
    ''' outline.
    ''' </summary>
    Public sdx(), sdy(), sdfw(), sdr1(), sdr2(), sdxyc(), sdxyk(), sdxyzd() As Double
    ''' <summary>
    ''' sdpj is subtracted from every measured horizontal value, and sdxygs is the element count
    ''' minus one.
    ''' </summary>
    Public sdpj As Double, sdxygs As Integer
    Public max As Double
    Public pst1 As Double, pst2 As Double, pst3 As Double, pst4 As Double
    Public pst5 As Double, pst6 As Double, pst7 As Double, pst8 As Double, pst9 As Double, pst10 As Double, pst11 As Double
    Public fitPoints() As Double, startPoint(2) As Double, endPoint(2) As Double
    Public Pt1(2) As Double, pt2(2) As Double, pt3(2) As Double, qdfw As Double, zdfw As Double
    Public splineobj As Object
    Public nn4 As Integer, nn5 As Integer, nn6 As Integer
    ''' <summary>
    ''' Only lines with exactly three comma-separated fields are listed as set names. Reading stops
    ''' at the first empty line or after 1001 lines.
    ''' </summary>
    Private Sub Form12_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        sFileName = path1 + "\隧道参数.txt"
        Dim paramFile As New IO.FileInfo(sFileName)
        If Not paramFile.Exists Then
            MsgBox("未找到隧道参数文件，请查看参数文件夹下有无：隧道参数.txt")

        Else
            Dim MyFile As IO.StreamReader
            MyFile = New IO.StreamReader(sFileName, System.Text.Encoding.Default)
            n6 = 0
            Do

                al = MyFile.ReadLine()        '读取文本设计中线指纹数据
                If al = "" Then               '如果al的内容为空，则跳出循环不再执行
                    MyFile.Close()
                    Exit Do                    '全部读完然后退出去
                End If
                hang = Split(al, ",")
                If UBound(hang) = 2 Then        '根据逗号的多少判断是否为指纹数据
                    ComboBox2.Items.Add(hang(0))             '根据逗号判断，hang(0)中为文字，填在ComboBox2里面，这是隧道参数
                End If
                n6 = n6 + 1
            Loop Until n6 > 1000
            MyFile.Close()
        End If

    End Sub
    Private Sub ComboBox2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        sFileName = path1 + "\隧道参数.txt"
        Dim MyFile As IO.StreamReader
        MyFile = New IO.StreamReader(sFileName, System.Text.Encoding.Default)
        n6 = 0
        Do

            al = MyFile.ReadLine()        '读取文本设计中线指纹数据
            If al = "" Then               '如果al的内容为空，则跳出循环不再执行
                MyFile.Close()
                Exit Do                    '全部读完然后退出去
            End If
            hang = Split(al, ",")
            ' A matching name line gives the element count in its second field and sdpj in its
            ' third. The element lines after it hold x, y, azimuth, start radius, end radius and
            ' length.
            If hang(0) = ComboBox2.Text Then
                sdpj = Val(hang(2))             '根据逗号判断，hang(0)中为文字，填在ComboBox2里面，这是隧道参数
                sdxygs = Val(hang(1)) - 1
                ReDim sdx(sdxygs)
                ReDim sdy(sdxygs)
                ReDim sdfw(sdxygs)
                ReDim sdr1(sdxygs)
                ReDim sdr2(sdxygs)
                ReDim sdxyc(sdxygs)
                ReDim sdxyk(sdxygs)
                ReDim sdxyzd(sdxygs)
                For j = 0 To sdxygs
                    al = MyFile.ReadLine()        '读取文本设计中线指纹数据
                    hang = Split(al, ",")
                    sdx(j) = hang(0)
                    sdy(j) = hang(1)
                    sdfw(j) = hang(2)
                    sdr1(j) = hang(3)
                    sdr2(j) = hang(4)
                    sdxyc(j) = hang(5)
                    ' Azimuth is stored as degrees.minutesseconds. For example, 30.1530 gives 30 +
                    ' 15/60 + 30/3600 = 30.2583 degrees.
                    sdfw(j) = Form1.度分秒转弧度(sdfw(j)) * 180 / Math.PI
                    ' ReDim fills the array with zeros, so element 0 starts at 0. For example,
                    ' lengths 10 and 5 give starts 0 and 10 and ends 10 and 15.
                    If j > 0 Then
                        sdxyk(j) = sdxyk(j - 1) + sdxyc(j - 1)
                    End If
                    sdxyzd(j) = sdxyk(j) + sdxyc(j)
                Next
                MyFile.Close()
                Exit Do
            End If
            n6 = n6 + 1
        Loop Until n6 > 1000
        MyFile.Close()
    End Sub
    Public Sub 线元法积分计算(Optional ByVal 线元 As Integer = -1)
        Dim ddx, ddy As Decimal
        For i = 0 To sdxygs
            ' A given 线元 is used as it is. Otherwise the first element whose range holds k wins,
            ' so a shared boundary belongs to the earlier element. If none matches, c, d and w
            ' keep their previous values.
            If 线元 = i Or (线元 < 0 And k >= sdxyk(i) And k <= sdxyzd(i)) Then
                ' A radius of 0 means zero curvature, which is a straight line.
                If sdr1(i) = 0 Then
                    起点曲率 = 0
                Else
                    起点曲率 = 1.0 / sdr1(i)
                End If
                If sdr2(i) = 0 Then
                    终点曲率 = 0
                Else
                    终点曲率 = 1.0 / sdr2(i)
                End If
                w = sdfw(i) * Math.PI / 180.0
                等分数 = 2
                辛普生公式()
' Each pass doubles the subdivisions and repeats until x changes by at most 0.05 and y by at most
' 0.001.
CC:
                等分数 = 等分数 * 2
                ddx = c : ddy = d
                辛普生公式()
                If Math.Abs(c - ddx) > 0.05 Or Math.Abs(d - ddy) > 0.001 Then GoTo CC

                ' Halving the step cuts Simpson's error about sixteenfold, so adding a fifteenth
                ' of the last change extrapolates toward the exact value.
                c = c + (c - ddx) / 15 : d = d + (d - ddy) / 15
                ' r is the heading at the last sample, which is k itself, so w leaves as the
                ' heading at k in radians.
                w = r
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' The heading at distance b from the element start is w + κ1·b + (κ2−κ1)·b²/(2L), so curvature
    ''' changes linearly along the element. Integrating cos and sin of that heading from the element
    ''' start up to k gives the position at k.
    ''' </summary>
    Public Sub 辛普生公式()
        n = 0 : p = 0.0 : o = 0.0 : q = 0.0 : s = 0.0
        For n = 1 To 等分数
            ' h is twice the sample spacing. With 等分数 = 2 and k 10 past the start, h = 10 and the
            ' samples are at b = 5 and b = 10.
            h = 2.0 * (k - sdxyk(i)) / 等分数
            b = n * h / 2.0
            v = 0.5 * (终点曲率 - 起点曲率) / sdxyc(i)
            r = w + (b * 起点曲率 + v * b ^ 2)
            ' Odd samples take weight 4 and even samples weight 2. The last sample is even but
            ' needs weight 1, so cos(r) and sin(r) are subtracted once below. cos(w) and sin(w)
            ' supply the b = 0 end.
            If Int(n / 2) = n / 2 Then
                o = o + Math.Cos(r) : p = p + Math.Sin(r)
            Else
                q = q + Math.Cos(r) : s = s + Math.Sin(r)
            End If
        Next
        ' x comes from cos and y from sin, so the azimuth is measured from the x axis. For this
        ' reason the drawing code swaps the two values.
        c = sdx(i) + (h * (Math.Cos(w) + 4 * q + 2 * o - Math.Cos(r))) / 6.0
        d = sdy(i) + (h * (Math.Sin(w) + 4 * s + 2 * p - Math.Sin(r))) / 6.0
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim pltDatal(), pt(), rr As Double

        '将文本框设置的系数转换为具体变量
        If path1 = "" Then
            MsgBox("未打开参数文件夹")
            Exit Sub
        End If
        ' sdxyk is only allocated after a set is chosen in ComboBox2.
        If sdxyk Is Nothing Then
            MsgBox("未选择断面")
            Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = path1
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            path2 = OpenFileDialog1.FileName
        Else
            MsgBox("未选择断面测量数据文件")
            Exit Sub
        End If
        Form1.ConnectToAcad()
        Form1.WindowState = FormWindowState.Minimized
        acadApp.Visible = True
        layerObj = ThisDrawing.Layers.Add("里程")
        layerObj.color = AcColor.acGreen
        layerObj = ThisDrawing.Layers.Add("设计线")
        layerObj.color = AcColor.acRed
        '确定地面线图层
        layerObj = ThisDrawing.Layers.Add("实测线")
        layerObj.color = AcColor.acYellow
        字高 = TextBox4.Text
        ReDim pltDatal(2)
        ReDim pt(2)
        pltDatal(0) = 0 : pltDatal(1) = 0 : pltDatal(2) = 0
        pt(0) = 0 : pt(1) = 0 : pt(2) = 0
        ' The first pass counts lines up to the first empty one, at most 1001. The second pass
        ' then reads exactly that many.
        Using MyFile1 As New IO.StreamReader(path2, System.Text.Encoding.Default)
            n10 = 0
            Do
                al = MyFile1.ReadLine        '读取横断面数据
                If al = "" Then                '如果为空，则说明已经到达最后一行横断面数据
                    Exit Do
                End If
                n10 = n10 + 1
            Loop Until n10 > 1000
        End Using
        Using MyFile2 As New IO.StreamReader(path2, System.Text.Encoding.Default)
            For nn = 1 To n10
                al = MyFile2.ReadLine        '读取横断面数据
                hang = Split(al, ",")
                k = Val(hang(0))

                中心X = TextBox1.Text * Int(nn / TextBox3.Text - 0.01)       '断面绘图中，横断面的生成间距具体数值
                中心Y = (nn - Int(nn / TextBox3.Text - 0.001) * TextBox3.Text) * TextBox2.Text    '断面绘图中，竖向生成横断面的间距具体数值

                ' After the chainage and one more field, the values come in horizontal and
                ' vertical pairs. For example, 8 fields give 3 points and 9 array entries.
                ReDim 地面线数据(3 * (hang.GetUpperBound(0) - 1) / 2 - 1)      '定义地面线数组数据的个数
                For n = 0 To (hang.GetUpperBound(0) - 3) / 2
                    地面线数据(n * 3) = hang(n * 2 + 2) - sdpj + 中心X
                    地面线数据(n * 3 + 1) = hang(n * 2 + 3) + 中心Y
                    地面线数据(n * 3 + 2) = 0
                Next

                dmx = ThisDrawing.ModelSpace.AddSpline(地面线数据, pltDatal, pt)
                dmx.Layer = "实测线"

                startPoint(0) = 中心X - 1 : startPoint(1) = 中心Y - 3
                文字 = Format(Math.Round(k - 1000 * Int(k / 1000), 3), "000.###")
                文字 = ComboBox3.Text & Int(k / 1000) & "+" & 文字
                pline2DObj = ThisDrawing.ModelSpace.AddText(文字, startPoint, Val(TextBox4.Text))
                pline2DObj.Layer = "里程"
                ' k is reused from here on for distance along the design outline. The section's
                ' chainage has already been used.
                For nn5 = 0 To sdxygs
                    k = sdxyk(nn5)
                    线元法积分计算(nn5)
                    pt2(0) = d + 中心X
                    pt2(1) = c + 中心Y
                    ' rr keeps the heading at the element start, and w is replaced by the heading
                    ' at the element end after the second call.
                    rr = w
                    k = sdxyk(nn5) + sdxyc(nn5)
                    线元法积分计算(nn5)
                    pt3(0) = d + 中心X
                    pt3(1) = c + 中心Y
                    If sdr1(nn5) = 0 And sdr2(nn5) = 0 Then

                        splineobj = ThisDrawing.ModelSpace.AddLine(pt2, pt3)
                        splineobj.Layer = "设计线"
                    End If
                    If sdr1(nn5) = sdr2(nn5) And sdr2(nn5) <> 0 Then
                        ' The centre lies one radius along the end heading plus 90°. A positive
                        ' radius therefore puts it on the right, where the heading increases, and
                        ' a negative radius puts it on the left.
                        Pt1(0) = pt3(0) + sdr1(nn5) * Math.Sin(w + Math.PI / 2)
                        Pt1(1) = pt3(1) + sdr1(nn5) * Math.Cos(w + Math.PI / 2)
                        ' In drawing angles, the radius to a point with heading θ is at π − θ on a
                        ' right curve and at 2π − θ on a left curve. AutoCAD sweeps
                        ' counterclockwise, so a right curve runs from the end point to the start
                        ' point.
                        If sdr1(nn5) > 0 Then
                            zdfw = Math.PI - rr
                            qdfw = Math.PI - w
                        Else
                            qdfw = 2 * Math.PI - rr
                            zdfw = 2 * Math.PI - w
                        End If
                        splineobj = ThisDrawing.ModelSpace.AddArc(Pt1, Math.Abs(sdr1(nn5)), qdfw, zdfw)
                        splineobj.layer = "设计线"
                        splineobj.Update()

                    End If
                    If sdr1(nn5) <> sdr2(nn5) Then
                        ' Fit points are taken every 0.2 plus the exact end. For example, a length
                        ' of 30.1 gives points at 0 to 30.0 followed by pt3, which is 152 points.
                        nn6 = Int((sdxyc(nn5)) / 0.2)
                        ReDim fitPoints(3 * nn6 + 5)
                        For nn4 = 0 To nn6
                            k = sdxyk(nn5) + nn4 * 0.2
                            线元法积分计算(nn5)
                            fitPoints(nn4 * 3) = d + 中心X
                            fitPoints(3 * nn4 + 1) = c + 中心Y
                            fitPoints(3 * nn4 + 2) = 0
                        Next
                        fitPoints(fitPoints.GetUpperBound(0) - 2) = pt3(0)
                        fitPoints(fitPoints.GetUpperBound(0) - 1) = pt3(1)
                        splineobj = ThisDrawing.ModelSpace.AddSpline(fitPoints, pltDatal, pt)
                        splineobj.layer = "设计线"
                        splineobj.Update()

                    End If

                    ' Every element takes exactly one of the three branches, so splineobj is
                    ' always the current element. Odd elements turn magenta, so neighbouring
                    ' elements alternate colours.
                    If nn5 Mod 2 <> 0 Then
                        splineobj.color = AcColor.acMagenta
                    End If
                Next nn5
            Next nn
        End Using
        acadApp.ZoomAll()
    End Sub
End Class
