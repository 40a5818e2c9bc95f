''' <summary>
''' Form1 is the MDI parent of a road-survey program: its menu handlers open child forms and load a
''' project folder, and its routines turn the loaded tables into centreline coordinates, heights and
''' cross sections. Opening a project reads the plan as either an intersection-point table (jsff =
''' 1) or an element table (jsff = 2), then the chain breaks and the vertical profile, and sets 计算起点
''' and 计算终点. Nearly every routine works through class fields rather than arguments: k carries the
''' chainage in, and c, d and w carry X, Y and bearing out. Helpers such as 缓和曲线方程式 and 辛普生公式
''' overwrite shared fields like i, s, r and v1, so a caller must read what it needs before its next
''' call. The cross-section routines run in order: 路基参数读取 once, then 路幅计算, 确定左幅路面, 边坡计算 and 设计断面线
''' for each chainage.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Fills 路面数据 with four (x, height) pairs for the side given by the sign of m: centre (6,7),
    ''' 隔离带 edge (4,5), inner shoulder edge (2,3) and outer edge (0,1), each height built on the one
    ''' inside it. 路幅计算 must set the widths and slopes first. Example: z1 = 1, 中心X = 0, 中心Y = 100,
    ''' 基本参数(0) = 1, 基本参数(3) = 0.5, 隔离带 = 1, 路基宽 = 12, 路肩宽度 = 0.75, slopes −0.02 and −0.03 give
    ''' heights 99.52, 99.52, 99.315 and 99.2925 at x = 0, 1, 11.25 and 12.
    ''' </summary>
    Sub 确定左幅路面()
        ' z1 is +1 or −1 and signs every x offset; an m of 0 gives 0/0, which is NaN.
        Dim z1 As Double = m / Math.Abs(m)
        If zzb > 0 Then
            路基宽 = 基本参数(1) + 加宽
        Else
            路基宽 = 基本参数(2) + 加宽
        End If
        路面数据(6) = 中心X
        路面数据(7) = -基本参数(3) - 基本参数(0) * 路基横坡 + 中心Y '一级路面坐标    
        路面数据(4) = z1 * 隔离带 + 中心X
        路面数据(5) = 路面数据(7)
        路面数据(2) = z1 * 路基宽 - z1 * 路肩宽度 + 中心X
        路面数据(3) = 路面数据(7) + (路基宽 - 路肩宽度 - 隔离带) * 路基横坡
        路面数据(0) = z1 * 路基宽 + 中心X
        路面数据(1) = 路面数据(3) + 路肩宽度 * 路肩横坡
    End Sub

    ''' <summary>
    ''' Interpolates the ground height under 路面数据(6) from 地面线数据, read as (x, height) pairs with x
    ''' ascending. It then sets startPoint and endPoint to a vertical line through the centre that
    ''' reaches 2 past both the road height and the ground height. If no pair of ground points
    ''' brackets the centre, endPoint(1) keeps its earlier value.
    ''' </summary>
    Sub 确定路中心线()
        For i As Integer = 2 To 地面线数据.GetUpperBound(0) - 1 Step 2
            If 地面线数据(i - 2) - 路面数据(6) <= 0 And 地面线数据(i) - 路面数据(6) >= 0 Then
                ' Example: ground points (10, 50) and (20, 52) with the centre at x = 14 give 50 +
                ' 4 · 2 / 10 = 50.8.
                endPoint(1) = 地面线数据(i - 1) + (路面数据(6) - 地面线数据(i - 2)) * (地面线数据(i + 1) - 地面线数据(i - 1)) / ((地面线数据(i) - 地面线数据(i - 2)))
                Exit For
            End If
        Next


        ' With the ground below the road the line runs down from road + 2 to ground − 2, otherwise
        ' up from road − 2 to ground + 2; 点(1) is put 1.6 below the lower end in both cases.
        If endPoint(1) < 路面数据(7) Then
            startPoint(0) = 路面数据(6)
            startPoint(1) = 路面数据(7) + 2
            endPoint(0) = startPoint(0)
            endPoint(1) = endPoint(1) - 2
            点(1) = endPoint(1) - 1.6
        Else
            startPoint(0) = 路面数据(6)
            startPoint(1) = 路面数据(7) - 2
            endPoint(0) = startPoint(0)
            endPoint(1) = endPoint(1) + 2
            点(1) = startPoint(1) - 1.6
        End If
    End Sub

    ''' <summary>
    ''' Places a point at distance z along a spiral of length ls3 that ends at radius 交点半径(i), in
    ''' the spiral's own frame: c lies along the start tangent and d across it, from the clothoid
    ''' series with A² = R·ls3. pj is the tangent's turn at z. After that, v1 and s become the
    ''' chord's angle and length. Example: R = 100, ls3 = 50, z = 50 give c ≈ 49.688, d ≈ 4.148 and
    ''' pj = 0.25.
    ''' </summary>
    Sub 缓和曲线方程式()
        v1 = 交点半径(i) * ls3
        c = z - z ^ 5 / 40 / v1 ^ 2 + z ^ 9 / 3456 / v1 ^ 4
        d = z ^ 3 / 6 / v1 - z ^ 7 / 336 / v1 ^ 3 + z ^ 11 / 42240 / v1 ^ 5
        pj = z ^ 2 / 2 / 交点半径(i) / ls3
        ' The 1E-45 keeps the division defined when c is 0, as at z = 0, where the angle then
        ' comes out 0.
        v1 = Math.Atan(d / (c + 1E-45))
        s = (d ^ 2 + c ^ 2) ^ 0.5
    End Sub

    ''' <summary>
    ''' Sets gaochen, the design height at k rounded to 3 decimals. It first finds the interval i
    ''' that runs from sqd(i) to sqd(i + 1); if none holds k, the loop leaves the shared field i at
    ''' n3 − 1.
    ''' </summary>
    Sub 标高()
        For i = 1 To n3 - 2
            If k >= sqd(i) And k <= sqd(i + 1) Then Exit For
        Next

        ' z is the distance from k forward to grade change point i and is negative past it; n is
        ' −1 where the grade falls and +1 where it rises.
        z = sjdk(i) - k
        n = 1
        If jdi1(i) > jdi2(i) Then n = -1

        ' Outside the curve, s = 0 keeps the straight grade; inside, s = 1 adds (T − |z|)²/(2R),
        ' with the incoming grade before the point and the outgoing grade after it. Example: point
        ' 1000 at height 100, grades 0.02 then −0.01, R = 10000, T = 150; k = 950 gives 100 − 1 −
        ' 0.5 = 98.5.
        If k < sjdk(i) - sjdt(i) Then
            s = 0
            g = jdi1(i)
        ElseIf k < sjdk(i) Then
            s = 1
            g = jdi1(i)
        ElseIf k < sjdk(i) + sjdt(i) Then
            s = 1
            g = jdi2(i)
        Else
            s = 0
            g = jdi2(i)
        End If

        gaochen = Math.Round(sjdh(i) - z * g + s * n * (sjdt(i) - Math.Abs(z)) ^ 2 / 2 / sjdr(i), 3)
    End Sub

    ''' <summary>
    ''' Turns chainage k into X in c, Y in d and tangent bearing w for the intersection-point
    ''' alignment. Segment i runs from its ZH, or for i = 1 from the route start, up to the next ZH
    ''' or the route end, with 1 mm of slack; k must lie in that range. A later If that also matches
    ''' at a boundary chainage overwrites the earlier result. Overwrites i, z, ls3, s, v1 and pj.
    ''' </summary>
    Sub 交点法中桩坐标()
        For i = 1 To n1
            If k >= 起点里程(i) And k - 0.001 <= 终点里程(i) Then Exit For
        Next
        ' Before ZH, k − 交点里程(i) is negative, so the point lies back along the incoming bearing.
        If k <= ZH里程(i) Then
            c = (k - 交点里程(i)) * Math.Cos(方位角(i)) + 交点X(i)
            d = (k - 交点里程(i)) * Math.Sin(方位角(i)) + 交点Y(i)
            w = 方位角(i)
        End If
        If k >= ZH里程(i) And k <= HY里程(i) Then
            ls3 = LS1(i)
            z = k - ZH里程(i)
            缓和曲线方程式()
            ' The spiral starts T1 back from the intersection point; its chord leaves at the
            ' incoming bearing, turned by v1 to the side given by 转向信息(i), which is ±1.
            c = 交点X(i) - T1(i) * Math.Cos(方位角(i)) + s * Math.Cos(方位角(i) + 转向信息(i) * v1)
            d = 交点Y(i) - T1(i) * Math.Sin(方位角(i)) + s * Math.Sin(方位角(i) + 转向信息(i) * v1)
            w = 方位角(i) + 转向信息(i) * pj
        End If
        If k >= HY里程(i) And k <= YH里程(i) Then
            ' The HY point comes first, from the whole first spiral, and w becomes the tangent
            ' bearing there.
            z = LS1(i)
            ls3 = LS1(i)
            缓和曲线方程式()
            c = s * Math.Cos(方位角(i) + 转向信息(i) * v1) + 交点X(i) - T1(i) * Math.Cos(方位角(i))
            d = s * Math.Sin(方位角(i) + 转向信息(i) * v1) + 交点Y(i) - T1(i) * Math.Sin(方位角(i))
            w = 方位角(i) + 转向信息(i) * pj
            ' v1 is half the arc's central angle; the chord 2R·sin(v1) is laid at the mid-angle,
            ' and the bearing turns by the full angle. Example: R = 100 and 31.416 m of arc give a
            ' chord of about 31.29 and a turn of about 0.314 rad.
            v1 = (k - HY里程(i)) / 交点半径(i) / 2
            s = 2 * 交点半径(i) * Math.Sin(v1)
            pj = w + 转向信息(i) * v1
            c = c + s * Math.Cos(pj)
            d = d + s * Math.Sin(pj)
            w = w + 2 * 转向信息(i) * v1
        End If
        If k >= YH里程(i) And k <= HZ里程(i) Then
            ' The second spiral is measured back from HZ, which lies T2 forward along the outgoing
            ' bearing; its chord points back toward the curve, hence the added π and the reversed
            ' v1.
            z = HZ里程(i) - k
            ls3 = LS2(i)
            缓和曲线方程式()
            c = 交点X(i) + T2(i) * Math.Cos(方位角(i) + 转向角(i)) + s * Math.Cos(方位角(i) + 转向角(i) + Math.PI - 转向信息(i) * v1)
            d = 交点Y(i) + T2(i) * Math.Sin(方位角(i) + 转向角(i)) + s * Math.Sin(方位角(i) + 转向角(i) + Math.PI - 转向信息(i) * v1)
            w = 方位角(i) + 转向角(i) - 转向信息(i) * pj
        End If
        If k >= HZ里程(i) And k - 0.001 <= 终点里程(i) Then
            w = 方位角(i) + 转向角(i)
            ' T2 of this distance lies between the intersection point and HZ.
            c = (k - HZ里程(i) + T2(i)) * Math.Cos(w) + 交点X(i)
            d = (k - HZ里程(i) + T2(i)) * Math.Sin(w) + 交点Y(i)
        End If
    End Sub

    ''' <summary>
    ''' Projects the point (x, y) onto the centreline. Starting from the middle of the route, each
    ''' pass computes the centreline point and bearing at k, finds the along-tangent distance g to
    ''' the point, and moves k by g. It stops once |g| &lt; 0.3 mm or the point lies almost square
    ''' to the tangent. Heights come from 标高 before the chain breaks change k; m is the signed
    ''' distance from the last centreline point.
    ''' </summary>
    Sub 计算桩号()
        If jsff = 1 Then
            k = 起点里程(1) / 2 + 起点里程(n1) / 2
        Else
            k = xyk(1) / 2 + xyk(n5 + 1) / 2
        End If
        Dim r As Decimal
        Do
            If jsff = 1 Then
                交点法中桩坐标()
            Else
                线元法积分计算()
            End If
            If w < 0 Then w = w + 2 * Math.PI
            ' Atan of the slope lies between −π/2 and π/2; adding 2π when x − c ≥ 0 and π
            ' otherwise, then taking 2π off anything above 2π, gives the bearing to the point in 0
            ' to 2π.
            r = Math.Atan((y - d) / (x - c))
            If (x - c >= 0) Then
                r = r + 2 * Math.PI
            Else
                r = r + Math.PI
            End If
            If r > 2 * Math.PI Then r = r - 2 * Math.PI
            ' sin(r − w + π/2) equals cos(r − w), so g is the forward distance along the tangent.
            ' Example: w = 0 and a point 3 ahead in X and 4 aside in Y give g = 5 · 0.6 = 3, so k
            ' grows by 3.
            g = (((y - d) ^ 2 + (x - c) ^ 2) ^ 0.5) * Math.Sin(r - w + Math.PI / 2)
            If Math.Abs(Math.Sin(r - w + Math.PI / 2)) < 0.000005 Or Math.Abs(g) < 0.0003 Then Exit Do
            ' A point beyond either end of the route takes the chainage of that end.
            If (k <= 计算起点 And g < 0) Or (k >= 计算终点 And g > 0) Then Exit Do
            k = Math.Min(Math.Max(k + g, 计算起点), 计算终点)
            If k < 0 Then k = 0
        Loop
        标高()

        ' Chain breaks apply in file order, each to the value the earlier ones left: a break from
        ' 1000 to 1020 turns 1050 into 1070.
        For i = 1 To n2
            If k > dlqk(i) Then
                k = k - dlqk(i) + dlhk(i)
            End If
        Next

        k = Math.Round(k, 3)
        '----------------------------------------
        If Math.Sin(r - w) < 0 Then
            m = Math.Round(-((y - d) ^ 2 + (x - c) ^ 2) ^ 0.5, 3)
        Else
            m = Math.Round(((y - d) ^ 2 + (x - c) ^ 2) ^ 0.5, 3)
        End If
    End Sub

    ''' <summary>
    ''' Finds the first element whose chainage range holds k; if none does, c, d and w keep their
    ''' earlier values. The shared field i is left on the element found.
    ''' </summary>
    Sub 线元法积分计算()
        For i = 1 To n5
            If k >= xyk(i) And k <= xyk(i + 1) Then
                线元()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Integrates element i from xyk(i) to k with 辛普生公式, comparing runs with 2, 4, 8 and more
    ''' intervals until two successive runs differ by at most 0.05 in c and 0.001 in d. A radius of
    ''' 0 means zero curvature. At the end, w holds the bearing at k in 0 to 2π, and r holds the
    ''' same bearing in degrees.
    ''' </summary>
    Sub 线元()
        If xyr1(i) = 0 Then
            起点曲率 = 0
        Else : 起点曲率 = 1 / xyr1(i)
        End If
        If xyr2(i) = 0 Then
            终点曲率 = 0
        Else : 终点曲率 = 1 / xyr2(i)
        End If
        ' 辛普生公式 reads w as the element's start bearing, so w is set here and replaced only after
        ' the loop.
        w = xyfwj(i)
        等分数 = 2
        辛普生公式()
L:
        等分数 = 等分数 * 2
        Dim xx As Decimal = c, yy As Decimal = d
        辛普生公式()
        If Math.Abs(c - xx) > 0.05 Or Math.Abs(d - yy) > 0.001 Then GoTo L
        ' Simpson's error falls 16-fold when the intervals double, so adding one fifteenth of the
        ' last change extrapolates toward the limit.
        c = c + (c - xx) / 15
        d = d + (d - yy) / 15
        ' r still holds the heading at the last node, which is the bearing at k.
        w = r
        If r > 2 * Math.PI Then w = r - 2 * Math.PI
        If r < 0 Then w = r + 2 * Math.PI
        r = w * 180 / Math.PI
    End Sub

    ''' <summary>
    ''' Composite Simpson rule from the element start to k over 等分数 intervals, with heading w + b·κ1
    ''' + v·b² at distance b. Odd nodes add to q and s (weight 4) and even nodes to o and p (weight
    ''' 2). The last node is even, so one cos(r) and sin(r) are taken off to give it weight 1. h is
    ''' twice the interval width. Example: 2 intervals over 10 m give x0 + (5/3)(cos θ0 + 4 cos θ5 +
    ''' cos θ10).
    ''' </summary>
    Sub 辛普生公式()
        n = 0 : p = 0 : o = 0
        q = 0 : s = 0
        For n = 1 To 等分数
            h = 2 * (k - xyk(i)) / 等分数
            b = n * h / 2
            v = 0.5 * (终点曲率 - 起点曲率) / xycd(i)
            r = w + (b * 起点曲率 + v * b ^ 2)
            If Int(n / 2) = n / 2 Then
                o = o + Math.Cos(r)
                p = p + Math.Sin(r)
            Else
                q = q + Math.Cos(r)
                s = s + Math.Sin(r)
            End If
        Next
        c = xyx(i) + h * (Math.Cos(w) + 4 * q + 2 * o - Math.Cos(r)) / 6
        d = xyy(i) + h * (Math.Sin(w) + 4 * s + 2 * p - Math.Sin(r)) / 6
    End Sub

    ''' <summary>
    ''' Counts the data lines after the header, then reads field 0 of each into dlqk and field 1
    ''' into dlhk, from index 1. n2 ends as the number of pairs.
    ''' </summary>
    Sub 读取断链参数()
        Dim objReader As New IO.StreamReader(sFileName, System.Text.Encoding.Default)
        al = objReader.ReadLine()
        For n2 = 0 To 300
            al = objReader.ReadLine
            ' At the end of the file ReadLine returns Nothing, and VB's = treats Nothing as equal
            ' to "", so the count also stops there.
            If al = "" Then Exit For
        Next n2
        objReader.Close()
        ReDim dlqk(n2), dlhk(n2)

        Dim objReader1 As New IO.StreamReader(sFileName, System.Text.Encoding.Default)
        al = objReader1.ReadLine()
        For i = 1 To n2
            al = objReader1.ReadLine
            hang = Split(al, ",")
            dlqk(i) = hang(0)
            dlhk(i) = hang(1)
        Next
        objReader1.Close()
    End Sub

    Sub 读取平面参数()
        Dim objReader As New IO.StreamReader(sFileName, System.Text.Encoding.Default)
        al = objReader.ReadLine()
        al = objReader.ReadLine : al = objReader.ReadLine
        hang = Split(al, ",")
        If hang(0) = "交点X" Then
            jsff = 1
            交点法参数()
        Else
            jsff = 2
            线元法参数()
        End If
        objReader.Close()
    End Sub

    Sub 线元法参数()
        Dim objReader As New IO.StreamReader(sFileName, System.Text.Encoding.Default)
        al = objReader.ReadLine() : al = objReader.ReadLine : al = objReader.ReadLine()
        al = objReader.ReadLine : al = objReader.ReadLine
        For n5 = 0 To 1000
            al = objReader.ReadLine
            If al = "" Then Exit For
        Next n5
        objReader.Close()

        ReDim xyk(n5 + 1), xyx(n5), xyy(n5), xyfwj(n5), xyr1(n5), xyr2(n5), xycd(n5)
        Dim objReader1 As New IO.StreamReader(sFileName, System.Text.Encoding.Default)

        xycd(0) = 0
        al = objReader1.ReadLine()
        hang = Split(al, ",")
        xyk(1) = Val(hang(1))

        al = objReader1.ReadLine
        hang = Split(al, ",")
        xyx(1) = Val(hang(1))

        al = objReader1.ReadLine
        hang = Split(al, ",")
        xyy(1) = Val(hang(1))

        al = objReader1.ReadLine
        hang = Split(al, ",")
        xyfwj(1) = 度分秒转弧度(Val(hang(1)))

        al = objReader1.ReadLine : al = objReader1.ReadLine
        hang = Split(al, ",")
        xyr1(1) = Val(hang(0)) : xyr2(1) = Val(hang(1))
        xycd(1) = Val(hang(2))

        For i2 = 2 To n5
            al = objReader1.ReadLine
            hang = Split(al, ",")
            ' Start chainages add up the lengths: a start of 1000 with lengths 50 and 80 gives
            ' 1000, 1050 and finally xyk(n5 + 1) = 1130.
            xyk(i2) = xyk(i2 - 1) + xycd(i2 - 1)
            xyr1(i2) = Val(hang(0)) : xyr2(i2) = Val(hang(1))
            xycd(i2) = Val(hang(2))
            ' 线元 reads the element through the field i and integrates up to the field k.
            i = i2 - 1
            k = xyk(i2)
            线元()
            xyx(i2) = c : xyy(i2) = d : xyfwj(i2) = w
        Next i2
        xyk(n5 + 1) = xyk(n5) + xycd(n5)
        objReader1.Close()
    End Sub

    Sub 交点法参数()
        Dim objReader As New IO.StreamReader(sFileName, System.Text.Encoding.Default)
        al = objReader.ReadLine() : al = objReader.ReadLine
        al = objReader.ReadLine
        For n1 = 0 To 1000
            al = objReader.ReadLine
            If al = "" Then Exit For
        Next n1
        objReader.Close()
        ReDim 起点里程(n1)
        ReDim 交点里程(n1 + 1)
        ReDim 交点X(n1 + 1)
        ReDim 交点Y(n1 + 1)
        ReDim LS1(n1)
        ReDim LS2(n1)
        ReDim 交点半径(n1)
        ReDim T1(n1)
        ReDim T2(n1)
        ReDim B1(n1)
        ReDim B2(n1)
        ReDim M1(n1)
        ReDim M2(n1)
        ReDim P1(n1)
        ReDim P2(n1)
        ReDim 曲线全长(n1)
        ReDim 圆曲线长(n1)
        ReDim 终点里程(n1)
        ReDim 转向角(n1)
        ReDim 转向信息(n1)
        ReDim 方位角(n1 + 1)
        ReDim ZH里程(n1)
        ReDim HY里程(n1)
        ReDim YH里程(n1)
        ReDim HZ里程(n1)
        ReDim 交点距离(n1 + 1)

        Dim objReader1 As New IO.StreamReader(sFileName, System.Text.Encoding.Default)
        al = objReader1.ReadLine : al = objReader1.ReadLine
        hang = Split(al, ",")
        交点里程(0) = hang(0)
        交点X(0) = hang(1)
        交点Y(0) = hang(2)
        交点X(n1 + 1) = hang(3)
        交点Y(n1 + 1) = hang(4)
        al = objReader1.ReadLine
        For i = 1 To n1
            al = objReader1.ReadLine
            hang = Split(al, ",")
            交点X(i) = hang(0)
            交点Y(i) = hang(1)
            LS1(i) = hang(2)
            LS2(i) = hang(3)
            交点半径(i) = hang(4)
            ' A spiral length of 0 becomes tiny rather than zero, because 缓和曲线方程式 divides by R·LS.
            If LS1(i) = 0 Then LS1(i) = 0.0000000001
            If LS2(i) = 0 Then LS2(i) = 0.0000000001
        Next i
        objReader1.Close()
        For i = 1 To n1
            ' B is the spiral's turn LS/(2R); M and P are the series for the tangent shift and the
            ' inward shift of the circle.
            B1(i) = (LS1(i) / 2) / 交点半径(i)
            B2(i) = (LS2(i) / 2) / 交点半径(i)
            M1(i) = LS1(i) / 2 - LS1(i) ^ 3 / 240 / 交点半径(i) ^ 2 + LS1(i) ^ 5 / 34560 / 交点半径(i) ^ 4
            M2(i) = LS2(i) / 2 - LS2(i) ^ 3 / 240 / 交点半径(i) ^ 2 + LS2(i) ^ 5 / 34560 / 交点半径(i) ^ 4
            P1(i) = LS1(i) ^ 2 / 24 / 交点半径(i) - LS1(i) ^ 4 / 2688 / 交点半径(i) ^ 3
            P2(i) = LS2(i) ^ 2 / 24 / 交点半径(i) - LS2(i) ^ 4 / 2688 / 交点半径(i) ^ 3
        Next i
        For i = 1 To n1 + 1
            方位角(i) = Math.Atan2(交点Y(i) - 交点Y(i - 1), 交点X(i) - 交点X(i - 1))
            If 方位角(i) < 0 Then 方位角(i) = 方位角(i) + 2 * Math.PI
            交点距离(i) = ((交点Y(i) - 交点Y(i - 1)) ^ 2 + (交点X(i) - 交点X(i - 1)) ^ 2) ^ 0.5
        Next i

        For i = 1 To n1
            转向角(i) = 方位角(i + 1) - 方位角(i)
            If 转向角(i) < -Math.PI Then 转向角(i) = 转向角(i) + 2 * Math.PI
            If 转向角(i) > Math.PI Then 转向角(i) = 转向角(i) - 2 * Math.PI
            If 转向角(i) > 0 Then 转向信息(i) = 1 Else 转向信息(i) = -1
            ' α = 转向信息·转向角 is the turn's size. With P1 = P2 the first term drops out, leaving T =
            ' (R + P)·tan(α/2) + M; unequal spirals move T1 and T2 by opposite amounts.
            T1(i) = (P2(i) - P1(i)) / 2 / Math.Tan(转向信息(i) * 转向角(i) / 2) + 0.5 * (P1(i) + P2(i) + 2 * 交点半径(i)) * Math.Tan(转向信息(i) * 转向角(i) / 2) + M1(i)
            T2(i) = (P1(i) - P2(i)) / 2 / Math.Tan(转向信息(i) * 转向角(i) / 2) + 0.5 * (P1(i) + P2(i) + 2 * 交点半径(i)) * Math.Tan(转向信息(i) * 转向角(i) / 2) + M2(i)
            曲线全长(i) = 交点半径(i) * 转向信息(i) * 转向角(i) + LS1(i) / 2 + LS2(i) / 2
            圆曲线长(i) = 交点半径(i) * 转向信息(i) * 转向角(i) - LS1(i) / 2 - LS2(i) / 2
        Next i
        交点里程(1) = 交点里程(0) + 交点距离(1)
        ' Each point's chainage is the previous point's, back T1 to its ZH, on by the curve length
        ' to its HZ, then along the rest of the leg. Example: 1200 − 150 + 300 + 800 − 150 = 2000.
        For i = 2 To n1 + 1
            交点里程(i) = 交点里程(i - 1) - T1(i - 1) + 曲线全长(i - 1) + 交点距离(i) - T2(i - 1)
        Next i
        ' Example: R = 500, α = 0.4 rad and both spirals 100 give a 300 m curve with a 100 m
        ' circle, so ZH, HY, YH and HZ lie 100 apart.
        For i = 1 To n1
            ZH里程(i) = 交点里程(i) - T1(i)
            HY里程(i) = ZH里程(i) + LS1(i)
            YH里程(i) = HY里程(i) + 圆曲线长(i)
            HZ里程(i) = YH里程(i) + LS2(i)
            起点里程(i) = ZH里程(i)
        Next i
        起点里程(1) = 交点里程(0)
        ' A segment ends at the next ZH, and the last one at the route's end chainage.
        For i = 1 To n1 - 1
            终点里程(i) = ZH里程(i + 1)
        Next i
        终点里程(n1) = 交点里程(n1 + 1)
    End Sub

    ''' <summary>
    ''' Picks the slope table from the side (the sign of m) and from fill or cut (zzb against 路肩高).
    ''' It then interpolates each step's platform width, height and ratio at k into 边坡. Column 1
    ''' holds chainage, and each step takes three columns, starting at column 1 in fill and column 3
    ''' in cut. If m is 0 or zzb equals 路肩高, no table is picked and the earlier ones stay.
    ''' </summary>
    Sub 边坡计算()
        If m < 0 And zzb < 路肩高 Then
            边坡参数 = 左填方
            c1 = 1
            ' Example: 基本参数(4) = 3 gives c2 = 7, so the steps start at columns 1, 4 and 7 and 边坡
            ' has rows 0 to 2.
            c2 = c1 + 3 * (1 * 基本参数(4) - 1)
            n18 = n13
        End If
        If m > 0 And zzb < 路肩高 Then
            边坡参数 = 右填方
            c1 = 1
            c2 = c1 + 3 * (1 * 基本参数(5) - 1)
            n18 = n14
        End If
        If m < 0 And zzb > 路肩高 Then
            边坡参数 = 左挖方
            n18 = n15
            c1 = 3
            c2 = c1 + 3 * (1 * 基本参数(6) - 1)
        End If
        If m > 0 And zzb > 路肩高 Then
            边坡参数 = 右挖方
            c1 = 3
            c2 = c1 + 3 * (1 * 基本参数(7) - 1)
            n18 = n16
        End If
        ReDim 边坡(Math.Round(((c2 - c1) / 3), 0), 2)
        For i = 2 To n18
            ' lcc is the distance past row i − 1, and duan is the chainage gap to row i.
            If k >= 1 * 边坡参数(i - 1, 1) And k <= 1 * 边坡参数(i, 1) Then
                duan = 1 * 边坡参数(i, 1) - 1 * 边坡参数(i - 1, 1)
                lcc = k - 1 * 边坡参数(i - 1, 1)
                Exit For
            End If
        Next i

        For n19 = c1 To c2 Step 3
            平台宽 = 1 * 边坡参数(i - 1, n19) + lcc * (1 * 边坡参数(i, n19) - 1 * 边坡参数(i - 1, n19)) / duan
            边坡高 = 1 * 边坡参数(i - 1, n19 + 1) + lcc * (1 * 边坡参数(i, n19 + 1) - 1 * 边坡参数(i - 1, n19 + 1)) / duan
            坡比 = 1 * 边坡参数(i - 1, n19 + 2) + lcc * (1 * 边坡参数(i, n19 + 2) - 1 * 边坡参数(i - 1, n19 + 2)) / duan 'duan为断面1至断面2的里程
            边坡(Math.Round((n19 - c1) / 3, 0), 0) = 平台宽
            边坡(Math.Round((n19 - c1) / 3, 0), 1) = 边坡高
            边坡(Math.Round((n19 - c1) / 3, 0), 2) = 坡比
        Next n19
        ' In fill, the first step's width column is the chainage column itself, so that width is
        ' set to 0. In cut, n19 now points one column past the last step, and that column gives
        ' the ditch depth; column 2 gives the ditch width.
        If zzb < 路肩高 Then
            边坡(0, 0) = 0
        Else
            挖方水沟深 = 1 * 边坡参数(i - 1, n19) + lcc * (1 * 边坡参数(i, n19) - 1 * 边坡参数(i - 1, n19)) / duan
            挖方水沟宽 = 1 * 边坡参数(i - 1, 2) + lcc * (1 * 边坡参数(i, 2) - 1 * 边坡参数(i - 1, 2)) / duan
        End If
    End Sub

    ''' <summary>
    ''' Interpolates 加宽, 隔离带, 路肩宽度 and 路基横坡 at k from the table for the side of m (an m of 0 takes
    ''' the right-side table). If no two rows bracket k, the values from the earlier call stay.
    ''' </summary>
    Sub 路幅计算()
        If m < 0 Then
            ReDim 路幅(n11, 5)
            路幅 = 左路幅
            n17 = n11
        Else
            ReDim 路幅(n12, 5)
            路幅 = 右路幅
            n17 = n12
        End If
        For i = 2 To n17
            If k >= 1 * 路幅(i - 1, 1) And k <= 1 * 路幅(i, 1) Then
                ' A value of 1 gives straight interpolation; any other value gives t²(3 − 2t) of
                ' the change, which is flat at both ends. For example, t = 0.25 gives 0.15625 of
                ' the change.
                If 基本参数(10) = 1 Then
                    加宽 = 路幅(i - 1, 2) + (k - 路幅(i - 1, 1)) * (路幅(i, 2) - 路幅(i - 1, 2)) / (路幅(i, 1) - 路幅(i - 1, 1))
                Else : 加宽 = 路幅(i - 1, 2) + ((k - 路幅(i - 1, 1)) ^ 2) / ((路幅(i, 1) - 路幅(i - 1, 1)) ^ 2) * (3 - 2 * (k - 路幅(i - 1, 1)) / (路幅(i, 1) - 路幅(i - 1, 1))) * (路幅(i, 2) - 路幅(i - 1, 2))
                End If
                隔离带 = 路幅(i - 1, 3) + (k - 路幅(i - 1, 1)) * (路幅(i, 3) - 路幅(i - 1, 3)) / (路幅(i, 1) - 路幅(i - 1, 1))
                路肩宽度 = 路幅(i - 1, 5) + (k - 路幅(i - 1, 1)) * (路幅(i, 5) - 路幅(i - 1, 5)) / (路幅(i, 1) - 路幅(i - 1, 1))

                If 基本参数(9) = 1 Then
                    路基横坡 = 路幅(i - 1, 4) + (k - 路幅(i - 1, 1)) * (路幅(i, 4) - 路幅(i - 1, 4)) / (路幅(i, 1) - 路幅(i - 1, 1))
                Else : 路基横坡 = 路幅(i - 1, 4) + ((k - 路幅(i - 1, 1)) ^ 2) / ((路幅(i, 1) - 路幅(i - 1, 1)) ^ 2) * (3 - 2 * (k - 路幅(i - 1, 1)) / (路幅(i, 1) - 路幅(i - 1, 1))) * (路幅(i, 4) - 路幅(i - 1, 4))
                End If

                ' The shoulder takes the roadbed slope only when it is steeper than −0.03.
                If 路基横坡 < -0.03 Then
                    路肩横坡 = 路基横坡
                    Exit For
                Else
                    路肩横坡 = -0.03
                    Exit For
                End If
            End If
        Next i
    End Sub

    Private Sub 横断面绘图ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 横断面绘图ToolStripMenuItem.Click
        Form2.MdiParent = Me
        Form2.Show()
    End Sub

    Private Sub 绘断面图ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 绘断面图ToolStripMenuItem.Click
        If path1 = "" Then
            MsgBox("请先打开项目文件!", MsgBoxStyle.OkOnly, "操作提示")
            Exit Sub
        Else
            路基参数读取()
        End If
    End Sub

    Private Sub 计算坐标ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 计算坐标ToolStripMenuItem.Click
        If path1 = "" Then
            MsgBox("请先打开项目文件!", MsgBoxStyle.OkOnly, "操作提示")
            Exit Sub
        End If
        For i = 1 To 4
            Form3.DataGridView1.Columns(i).DefaultCellStyle.BackColor = Color.Pink
        Next
        Form3.MdiParent = Me
        Form3.Show()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Form11.MdiParent = Me
        Form11.Show()
        Dim Month1 As Integer
        Month1 = Month(Now)
        Dim Year1 As Integer
        Year1 = Year(Now)
        Dim yue1 As Double
        yue1 = Year1 + Month1 / 12
        If yue1 > 2011.0833333333333 Then
            Me.Close()
        Else
            ' 选择项目文件夹 starts browsing at path3.
            path5 = System.AppDomain.CurrentDomain.BaseDirectory  '获取默认目录
            path3 = System.AppDomain.CurrentDomain.BaseDirectory + "参数文件"
        End If
    End Sub

    Private Sub 结构物角点ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 结构物角点ToolStripMenuItem.Click
        If path1 = "" Then
            MsgBox("请先打开项目文件!", MsgBoxStyle.OkOnly, "操作提示")
            Exit Sub
        End If
        Form5.MdiParent = Me
        Form5.Show()
    End Sub

    Private Sub 计算桩号ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 计算桩号ToolStripMenuItem.Click
        If path1 = "" Then
            MsgBox("请先打开项目文件!", MsgBoxStyle.OkOnly, "操作提示")
            Exit Sub
        End If
        For i = 3 To 4
            Form6.DataGridView1.Columns(i).DefaultCellStyle.BackColor = Color.Pink
        Next
        Form6.MdiParent = Me
        Form6.Show()
    End Sub

    ''' <summary>
    ''' Sets path1 without loading any project file, and opens Form7 with 编辑参数 = True.
    ''' </summary>
    Private Sub 编辑BToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 编辑BToolStripMenuItem.Click
        Dim 文件夹 As String = 选择项目文件夹()
        If 文件夹 = "" Then Exit Sub
        path1 = 文件夹
        '-----------------------------------------------------------------
        Form7.Text = "选择编辑参数"
        编辑参数 = True
        Form7.MdiParent = Me
        Form7.Show()
    End Sub

    Private Sub 挖填边坡测量ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 挖填边坡测量ToolStripMenuItem.Click
        Form10.MdiParent = Me
        Form10.Show()
    End Sub

    Private Sub 断面成图ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 断面成图ToolStripMenuItem.Click
        Form12.MdiParent = Me
        Form12.Show()
    End Sub

    ''' <summary>
    ''' Sets acadApp to the running AutoCAD, or to a new one when none runs, and ThisDrawing to
    ''' its document.
    ''' </summary>
    Sub ConnectToAcad()
        Try
            acadApp = GetObject(, "AutoCAD.Application")
        Catch ex As Exception
            acadApp = CreateObject("AutoCAD.Application")
        End Try
        ThisDrawing = acadApp.ActiveDocument
    End Sub

    ''' <summary>
    ''' Lets the user choose a project folder, starting at path3. Gives "" when given up.
    ''' </summary>
    Function 选择项目文件夹() As String
        FolderBrowserDialog1.SelectedPath = path3
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then Return FolderBrowserDialog1.SelectedPath
        MsgBox("已放弃打开项目，未读取到数据！")
        Return ""
    End Function

    ''' <summary>
    ''' Reads a comma-separated file up to its first empty line: row 0 holds the first line's
    ''' fields, rows 1 to 行数 the later lines', column j the j-th field; after the first line a
    ''' number or an empty field is kept as a number, other text as text.
    ''' </summary>
    Function 读取表格(ByVal 文件名 As String, ByRef 行数 As Integer) As Object(,)
        Dim 行 As New List(Of String())
        Dim 列数 As Integer = 1
        Using objReader As New IO.StreamReader(文件名, System.Text.Encoding.Default)
            Do
                al = objReader.ReadLine
                ' An empty line ends the table even if more lines follow.
                If al = "" Then Exit Do
                行.Add(Split(al, ","))
                列数 = Math.Max(列数, 行(行.Count - 1).Length)
            Loop
        End Using
        行数 = 行.Count - 1
        Dim 表(行数, 列数 - 1) As Object
        For r As Integer = 0 To 行数
            For j As Integer = 0 To 行(r).Length - 1
                Dim 字段 As String = 行(r)(j)
                If r > 0 AndAlso (字段 = "" OrElse IsNumeric(字段)) Then 表(r, j) = Val(字段) Else 表(r, j) = 字段
            Next
        Next
        Return 表
    End Function

    ''' <summary>
    ''' Reads sFileName, the vertical profile (里程,高程,半径 for the start point, each grade change
    ''' point and the end point), into what 标高 reads: jdi1 and jdi2 are the grades in and out of
    ''' each point, sjdt the tangent length R·|jdi1 − jdi2|/2, and sqd(i) the chainage from which
    ''' grade change point i applies.
    ''' </summary>
    Sub 读取竖曲线参数()
        Dim 表 As Object(,) = 读取表格(sFileName, n3)
        ReDim sjdk(n3 - 1), sjdh(n3 - 1), sjdr(n3 - 1), sjdt(n3 - 1), jdi1(n3 - 1), jdi2(n3 - 1), sqd(n3 - 1)
        For j As Integer = 0 To n3 - 1
            sjdk(j) = 表(j + 1, 0) : sjdh(j) = 表(j + 1, 1) : sjdr(j) = 表(j + 1, 2)
            If j > 0 Then
                ' Example: points (0, 100), (500, 110) and (1000, 105) give 0.02 into point 1 and
                ' −0.01 out of it; with R = 10000 its curve runs from 350 to 650.
                jdi1(j) = (sjdh(j) - sjdh(j - 1)) / (sjdk(j) - sjdk(j - 1))
                jdi2(j - 1) = jdi1(j)
            End If
        Next
        For j As Integer = 1 To n3 - 2
            sjdt(j) = sjdr(j) * Math.Abs(jdi1(j) - jdi2(j)) / 2
            sqd(j) = sjdk(j) - sjdt(j)
        Next
        ' Widening the first and last intervals to the end points lets 标高 find an interval for
        ' every k in the profile. At least two points are needed.
        sqd(1) = sjdk(0)
        sqd(n3 - 1) = sjdk(n3 - 1)
    End Sub

    ''' <summary>
    ''' Reads the roadbed parameter files of path1: 基本参数 from the data line of 路基参数.txt, and
    ''' each side's tables as 读取表格 lays them out, with their data row counts.
    ''' </summary>
    Sub 路基参数读取()
        ' n11 to n16 receive each table's data row count, which 路幅计算 and 边坡计算 use as loop bounds.
        Dim 行数 As Integer
        Dim 表 As Object(,) = 读取表格(path1 + "\路基参数.txt", 行数)
        ReDim 基本参数(表.GetUpperBound(1))
        For j As Integer = 0 To 表.GetUpperBound(1)
            基本参数(j) = 表(1, j)
        Next
        左路幅 = 读取表格(path1 + "\左路幅参数.txt", n11)
        右路幅 = 读取表格(path1 + "\右路幅参数.txt", n12)
        左填方 = 读取表格(path1 + "\左幅填方参数.txt", n13)
        右填方 = 读取表格(path1 + "\右幅填方参数.txt", n14)
        左挖方 = 读取表格(path1 + "\左幅挖方参数.txt", n15)
        右挖方 = 读取表格(path1 + "\右幅挖方参数.txt", n16)
    End Sub

    ''' <summary>
    ''' The design section of one side from the centre out, as pairs of offset (from 中心X,
    ''' unsigned) and height: the road surface points of 路面数据, in cut the ditch (挖方水沟宽
    ''' wide, 挖方水沟深 below the shoulder edge), then each step of 边坡: its platform, then its
    ''' slope, down in fill and up in cut. 路幅计算, 确定左幅路面 and 边坡计算 must run first.
    ''' </summary>
    Function 设计断面线() As Double()
        ' Example in fill: an edge at 12, height 99.29, with one step of width 0, height 4 and
        ' ratio 1.5 gives (12, 99.29) twice and then (18, 95.29); 线上高程 skips the zero-width piece.
        Dim 线 As New List(Of Double)
        For Each j As Integer In {6, 4, 2, 0}
            线.AddRange({Math.Abs(路面数据(j) - 中心X), 路面数据(j + 1)})
        Next
        Dim 外距 As Double = Math.Abs(路面数据(0) - 中心X), 高程 As Double = 路面数据(1), 方向 As Integer = -1
        ' In cut, the ditch adds points down at the edge, across the bottom and back up, and the
        ' steps then rise instead of fall.
        If zzb > 路肩高 Then
            方向 = 1
            线.AddRange({外距, 高程 - 挖方水沟深, 外距 + 挖方水沟宽, 高程 - 挖方水沟深, 外距 + 挖方水沟宽, 高程})
            外距 = 外距 + 挖方水沟宽
        End If
        For j As Integer = 0 To 边坡.GetUpperBound(0)
            外距 = 外距 + 边坡(j, 0)
            线.AddRange({外距, 高程})
            外距 = 外距 + 边坡(j, 1) * 边坡(j, 2)
            高程 = 高程 + 方向 * 边坡(j, 1)
            线.AddRange({外距, 高程})
        Next
        Return 线.ToArray()
    End Function

    ''' <summary>
    ''' The height at 横距 on a line of x, height pairs with x ascending, straight between the
    ''' points; upright pieces are passed over, and beyond either end the end piece runs on.
    ''' </summary>
    Function 线上高程(ByVal 线() As Double, ByVal 横距 As Double) As Double
        ' 段 tracks the last piece whose x rises, so points past either end are extrapolated.
        ' Example: (0, 100), (10, 100), (10, 98), (20, 98) at 横距 = 15 skip the upright piece and
        ' give 98.
        Dim 段 As Integer = 1
        For 点号 As Integer = 1 To 线.Length \ 2 - 1
            If 线(2 * 点号) > 线(2 * 点号 - 2) Then 段 = 点号
            If 段 = 点号 And 线(2 * 点号) >= 横距 Then Exit For
        Next
        Return 线(2 * 段 - 1) + (横距 - 线(2 * 段 - 2)) * (线(2 * 段 + 1) - 线(2 * 段 - 1)) / (线(2 * 段) - 线(2 * 段 - 2))
    End Function

    ''' <summary>
    ''' w in radians as 度°分′秒″, the way Form5 shows bearings.
    ''' </summary>
    Function 切线方位文本() As String
        Dim 方位 As Double = w
        If 方位 < 0 Then 方位 = 方位 + 2 * Math.PI
        If 方位 > 2 * Math.PI Then 方位 = 方位 - 2 * Math.PI
        ' Rounding before the split lets a carry reach the minutes: 1 rad is 206264.8″, shown as
        ' 57°17′44.8″.
        Dim 秒 As Double = Math.Round(方位 * 180 / Math.PI * 3600, 1)
        Return Int(秒 / 3600) & "°" & Format(Int(秒 / 60) Mod 60, "00") & "′" & Format(秒 - 60 * Int(秒 / 60), "00.0") & "″"
    End Function

    ''' <summary>
    ''' An angle written as ddd.mmss, in radians. For example, 123.4530 is 123°45′30″.
    ''' </summary>
    Function 度分秒转弧度(ByVal 度分秒 As Double) As Double
        ' The small additions absorb binary error: 30.2 is stored just under 30.2, so without them
        ' Int would give 19 minutes instead of 20.
        Dim 度 As Double = Int(度分秒 + 0.0000001)
        Dim 分 As Double = Int((度分秒 - 度) * 100 + 0.00001)
        Dim 秒 As Double = ((度分秒 - 度) * 100 - 分) * 100
        Return (度 + 分 / 60 + 秒 / 3600) * Math.PI / 180
    End Function

    ' Row actions of the grids in Form5, Form6 and Form9.
    Sub 删除当前行(ByVal 表格 As DataGridView)
        ' The uncommitted new row cannot be removed, so it is skipped.
        If 表格.CurrentRow IsNot Nothing AndAlso Not 表格.CurrentRow.IsNewRow Then 表格.Rows.Remove(表格.CurrentRow)
    End Sub

    Sub 插入空行(ByVal 表格 As DataGridView)
        If 表格.CurrentRow Is Nothing Then 表格.Rows.Add() Else 表格.Rows.Insert(表格.CurrentRow.Index, 1)
    End Sub

    ''' <summary>
    ''' Puts the clipboard's text (a row a line, tab-separated) into the grid from the current
    ''' cell on, adding rows as needed.
    ''' </summary>
    Sub 粘贴表格(ByVal 表格 As DataGridView)
        Dim 首行 As Integer = 0, 首列 As Integer = 0
        If 表格.CurrentCell IsNot Nothing Then 首行 = 表格.CurrentCell.RowIndex : 首列 = 表格.CurrentCell.ColumnIndex
        ' Removing carriage returns lets CRLF and LF text both split on LF, and trimming the final
        ' LF keeps a trailing newline from adding an empty row.
        Dim 行文本() As String = Split(Clipboard.GetText().Replace(vbCr, "").TrimEnd(vbLf), vbLf)
        For r As Integer = 0 To 行文本.Length - 1
            ' Rows.Add puts each row before the uncommitted new row.
            Do While 首行 + r >= 表格.Rows.Count OrElse 表格.Rows(首行 + r).IsNewRow
                表格.Rows.Add()
            Loop
            Dim 字段() As String = Split(行文本(r), vbTab)
            For j As Integer = 0 To Math.Min(字段.Length, 表格.ColumnCount - 首列) - 1
                表格.Item(首列 + j, 首行 + r).Value = 字段(j)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Puts each row's point (X in column 3, Y in column 4) into AutoCAD's model space with the
    ''' row's 序号 beside it.
    ''' </summary>
    Sub 展点到CAD(ByVal 表格 As DataGridView)
        ConnectToAcad()
        acadApp.Visible = True
        For Each 行 As DataGridViewRow In 表格.Rows
            If 行.IsNewRow OrElse Convert.ToString(行.Cells(3).Value) = "" OrElse Convert.ToString(行.Cells(4).Value) = "" Then Continue For
            ' Points go in as (Y, X, 0), so the grid's X becomes the drawing's vertical axis.
            Dim 点位() As Double = {Val(行.Cells(4).Value), Val(行.Cells(3).Value), 0}
            ThisDrawing.ModelSpace.AddPoint(点位)
            ThisDrawing.ModelSpace.AddText(Convert.ToString(行.Cells(0).Value), 点位, 1)
        Next
        acadApp.ZoomAll()
    End Sub

    ''' <summary>
    ''' Each reader reads sFileName, so sFileName is set just before each one. jsff, set by 读取平面参数,
    ''' decides where the route's end chainages come from.
    ''' </summary>
    Private Sub 打开OToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 打开OToolStripMenuItem.Click
        Dim 文件夹 As String = 选择项目文件夹()
        If 文件夹 = "" Then Exit Sub
        path1 = 文件夹
        sFileName = path1 + "\平面参数.txt"
        读取平面参数()
        sFileName = path1 + "\断链参数.txt"
        读取断链参数()
        sFileName = path1 + "\竖曲线参数.txt"
        读取竖曲线参数()
        If jsff = 1 Then
            计算起点 = 交点里程(0) : 计算终点 = 终点里程(n1)
        Else
            计算起点 = xyk(1) : 计算终点 = xyk(n5 + 1)
        End If
    End Sub

    Private Sub 新建_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 新建.Click
        Dim 文件夹 As String = 选择项目文件夹()
        If 文件夹 = "" Then Exit Sub
        ' The folder goes to path4 rather than path1.
        path4 = 文件夹
        Form7.Text = "选择输入参数"
        编辑参数 = False
        Form7.MdiParent = Me
        Form7.Show()
    End Sub

    Private Sub 帮助_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 帮助.Click
        Form11.MdiParent = Me
        Form11.Show()
    End Sub

    ''' <summary>
    ''' Adjusts the connecting traverse of 导线点参数.txt (rows: back point B, start A, the new
    ''' points, end C, far point D). The bearing B→A is carried through the left angles to C→D;
    ''' the angular misclosure is shared equally among the angles, the coordinate misclosure in
    ''' proportion to the side lengths. Writes 导线平差成果.txt.
    ''' </summary>
    Private Sub 附合导线平差ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 附合导线平差ToolStripMenuItem.Click
        ' Table columns: 0 name, 1 left angle (ddd.mmss), 2 the side to the next row, 3 X, 4 Y; X
        ' and Y are read only for B, A, C and D.
        If path1 = "" Then
            MsgBox("请先打开项目文件!", MsgBoxStyle.OkOnly, "操作提示")
            Exit Sub
        End If
        Dim 点数 As Integer
        导线点 = 读取表格(path1 + "\导线点参数.txt", 点数)
        ' 方位(r) is the bearing from row r to row r + 1; A is row 2 and C row 点数 - 1.
        Dim 方位(点数 - 1) As Double
        方位(1) = Math.Atan2(导线点(2, 4) - 导线点(1, 4), 导线点(2, 3) - 导线点(1, 3))
        ' Each left angle turns the bearing by the angle less π, so an angle of 180° leaves the
        ' bearing unchanged.
        For r As Integer = 2 To 点数 - 1
            方位(r) = 方位(r - 1) + 度分秒转弧度(导线点(r, 1)) - Math.PI
        Next
        Dim 角闭合差 As Double = 方位(点数 - 1) - Math.Atan2(导线点(点数, 4) - 导线点(点数 - 1, 4), 导线点(点数, 3) - 导线点(点数 - 1, 3))
        角闭合差 = 角闭合差 - 2 * Math.PI * Math.Round(角闭合差 / 2 / Math.PI)
        Dim 总长, fx, fy As Double
        ' Bearing r holds r − 1 measured angles, so it takes (r − 1)/(点数 − 2) of the misclosure.
        For r As Integer = 2 To 点数 - 2
            方位(r) = 方位(r) - 角闭合差 * (r - 1) / (点数 - 2)
            总长 = 总长 + 导线点(r, 2)
            fx = fx + 导线点(r, 2) * Math.Cos(方位(r))
            fy = fy + 导线点(r, 2) * Math.Sin(方位(r))
        Next
        ' Each side gives back its share by length: with 总长 = 1000 and fx = 0.05, a 200 m side
        ' loses 0.01 in X.
        fx = fx - (导线点(点数 - 1, 3) - 导线点(2, 3))
        fy = fy - (导线点(点数 - 1, 4) - 导线点(2, 4))
        Dim 成果 As New List(Of String) From {"点名,X,Y"}
        Dim 点X As Double = 导线点(2, 3), 点Y As Double = 导线点(2, 4)
        ' The output runs from A through C; after the correction, the computed C matches the given
        ' C.
        For r As Integer = 2 To 点数 - 1
            成果.Add(导线点(r, 0) & "," & Format(点X, "0.000") & "," & Format(点Y, "0.000"))
            点X = 点X + 导线点(r, 2) * (Math.Cos(方位(r)) - fx / 总长)
            点Y = 点Y + 导线点(r, 2) * (Math.Sin(方位(r)) - fy / 总长)
        Next
        IO.File.WriteAllLines(path1 + "\导线平差成果.txt", 成果.ToArray(), System.Text.Encoding.Default)
        Dim f As Double = Math.Sqrt(fx ^ 2 + fy ^ 2)
        MsgBox("角度闭合差：" & Format(角闭合差 * 180 / Math.PI * 3600, "0.0") & "″" & vbCrLf & "fx=" & Format(fx, "0.000") & "  fy=" & Format(fy, "0.000") & "  f=" & Format(f, "0.000") & vbCrLf & "相对闭合差：1/" & Int(总长 / f), MsgBoxStyle.OkOnly, "附合导线平差")
    End Sub

    ''' <summary>
    ''' Draws the centreline from 计算起点 to 计算终点 as one polyline (a point every 5 m and the
    ''' end) with the chainage, chain breaks applied, at each whole 100 m.
    ''' </summary>
    Private Sub 绘线路平面图ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 绘线路平面图ToolStripMenuItem.Click
        If path1 = "" Then
            MsgBox("请先打开项目文件!", MsgBoxStyle.OkOnly, "操作提示")
            Exit Sub
        End If
        ConnectToAcad()
        acadApp.Visible = True
        Dim 顶点 As New List(Of Double)
        Dim 里程 As Double = 计算起点
        ' The last step is cut short so that the end chainage is always a vertex; vertices are (Y,
        ' X), as in 展点到CAD.
        Do
            k = 里程
            If jsff = 1 Then 交点法中桩坐标() Else 线元法积分计算()
            顶点.AddRange({d, c})
            If 里程 >= 计算终点 Then Exit Do
            里程 = Math.Min(里程 + 5, 计算终点)
        Loop
        ThisDrawing.ModelSpace.AddLightWeightPolyline(顶点.ToArray())
        ' Labels go at whole hundreds before the chain breaks, so their positions use the computed
        ' chainage while the text shows the broken one: 12345.6 reads 12+345.6.
        For 里程 = Math.Ceiling(计算起点 / 100) * 100 To 计算终点 Step 100
            k = 里程
            If jsff = 1 Then 交点法中桩坐标() Else 线元法积分计算()
            For j As Integer = 1 To n2
                If k > dlqk(j) Then k = k - dlqk(j) + dlhk(j)
            Next
            文字 = Form2.ComboBox1.Text & Int(k / 1000) & "+" & Format(k - 1000 * Int(k / 1000), "000.###")
            ThisDrawing.ModelSpace.AddText(文字, New Double() {d, c, 0}, Val(Form2.TextBox4.Text))
        Next
        acadApp.ZoomAll()
    End Sub
End Class
