Public Class Form1

    Sub 确定左幅路面()
        ' z1 is the side sign ±1, so m must not be zero.
        Dim z1 As Double = m / Math.Abs(m)
        If zzb > 0 Then
            路基宽 = 基本参数(1) + 加宽
        Else
            路基宽 = 基本参数(2) + 加宽
        End If
        路面数据(6) = Convert.ToDouble(0 + 中心X)
        路面数据(7) = -基本参数(3) - 基本参数(0) * 路基横坡 + 中心Y '一级路面坐标    
        路面数据(4) = z1 * Convert.ToDouble(隔离带) + Convert.ToDouble(中心X)
        路面数据(5) = 路面数据(7)
        路面数据(2) = z1 * Convert.ToDouble(路基宽) - z1 * Convert.ToDouble(路肩宽度) + Convert.ToDouble(中心X)
        路面数据(3) = 路面数据(7) + Convert.ToDouble((路基宽 - 路肩宽度 - 隔离带) * 路基横坡)
        路面数据(0) = z1 * Convert.ToDouble(路基宽) + Convert.ToDouble(中心X)
        路面数据(1) = 路面数据(3) + Convert.ToDouble(路肩宽度 * 路肩横坡)
    End Sub

    Sub 确定路中心线()
        ' The ground line is stored as pairs of offset and elevation in ascending offset. The
        ' centreline ground height is interpolated from them.
        For i As Integer = 2 To 地面线数据.GetUpperBound(0) - 1 Step 2
            If 地面线数据(i - 2) - 路面数据(6) <= 0 And 地面线数据(i) - 路面数据(6) >= 0 Then
                endPoint(1) = 地面线数据(i - 1) + (路面数据(6) - 地面线数据(i - 2)) * (地面线数据(i + 1) - 地面线数据(i - 1)) / ((地面线数据(i) - 地面线数据(i - 2)))
                Exit For
            End If
        Next


        ' The vertical line extends 2 past the road surface and the ground.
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
    ''' Series for the local spiral coordinates with v1 = R·Ls. c runs along the tangent, d is the
    ''' offset, and pj is the tangent deflection z²/(2·R·Ls).
    ''' </summary>
    Sub 缓和曲线方程式()
        v1 = 交点半径(i) * ls3
        c = z - z ^ 5 / 40 / v1 ^ 2 + z ^ 9 / 3456 / v1 ^ 4
        d = z ^ 3 / 6 / v1 - z ^ 7 / 336 / v1 ^ 3 + z ^ 11 / 42240 / v1 ^ 5
        pj = z ^ 2 / 2 / 交点半径(i) / ls3
        ' v1 is reused for the chord angle. The 1E-45 keeps z = 0 from dividing by zero.
        v1 = Math.Atan(d / (c + 1E-45))
        s = (d ^ 2 + c ^ 2) ^ 0.5
    End Sub

    Sub 标高()
        For i = 1 To n3 - 2
            If k >= sqd(i) And k <= sqd(i + 1) Then Exit For
        Next

        ' z is measured from the vertical intersection point. Inside the tangent length the
        ' parabolic term (T - |z|)²/(2R) is added, signed by n. With T = 50, z = 20 and R = 3000
        ' this gives 0.15. If k lies in no range, the loop leaves i at n3 - 1.
        z = sjdk(i) - k
        n = 1
        If jdi1(i) > jdi2(i) Then n = -1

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

    Sub 交点法中桩坐标()
        For i = 1 To n1
            If k >= 起点里程(i) And k - 0.001 <= 终点里程(i) Then Exit For
        Next
        ' Range ends are inclusive, so at ZH, HY, YH and HZ two branches run and the later one
        ' overwrites the earlier.
        If k <= ZH里程(i) Then
            c = (k - 交点里程(i)) * Math.Cos(方位角(i)) + 交点X(i)
            d = (k - 交点里程(i)) * Math.Sin(方位角(i)) + 交点Y(i)
            w = 方位角(i)
        End If
        If k >= ZH里程(i) And k <= HY里程(i) Then
            ls3 = LS1(i)
            z = k - ZH里程(i)
            缓和曲线方程式()
            c = 交点X(i) - T1(i) * Math.Cos(方位角(i)) + s * Math.Cos(方位角(i) + 转向信息(i) * v1)
            d = 交点Y(i) - T1(i) * Math.Sin(方位角(i)) + s * Math.Sin(方位角(i) + 转向信息(i) * v1)
            w = 方位角(i) + 转向信息(i) * pj
        End If
        If k >= HY里程(i) And k <= YH里程(i) Then
            z = LS1(i)
            ls3 = LS1(i)
            缓和曲线方程式()
            c = s * Math.Cos(方位角(i) + 转向信息(i) * v1) + 交点X(i) - T1(i) * Math.Cos(方位角(i))
            d = s * Math.Sin(方位角(i) + 转向信息(i) * v1) + 交点Y(i) - T1(i) * Math.Sin(方位角(i))
            w = 方位角(i) + 转向信息(i) * pj
            ' The circle starts from the HY point. For a central angle θ the chord 2R·sin(θ/2)
            ' runs at w + θ/2; with R = 500 and an arc of 100, the chord is 99.833.
            v1 = (k - HY里程(i)) / 交点半径(i) / 2
            s = 2 * 交点半径(i) * Math.Sin(v1)
            pj = w + 转向信息(i) * v1
            c = c + s * Math.Cos(pj)
            d = d + s * Math.Sin(pj)
            w = w + 2 * 转向信息(i) * v1
        End If
        If k >= YH里程(i) And k <= HZ里程(i) Then
            ' The exit spiral is measured back from HZ, with the direction reversed by π.
            z = HZ里程(i) - k
            ls3 = LS2(i)
            缓和曲线方程式()
            c = 交点X(i) + T2(i) * Math.Cos(方位角(i) + 转向角(i)) + s * Math.Cos(方位角(i) + 转向角(i) + Math.PI - 转向信息(i) * v1)
            d = 交点Y(i) + T2(i) * Math.Sin(方位角(i) + 转向角(i)) + s * Math.Sin(方位角(i) + 转向角(i) + Math.PI - 转向信息(i) * v1)
            w = 方位角(i) + 转向角(i) - 转向信息(i) * pj
        End If
        If k >= HZ里程(i) And k - 0.001 <= 终点里程(i) Then
            w = 方位角(i) + 转向角(i)
            c = (k - HZ里程(i) + T2(i)) * Math.Cos(w) + 交点X(i)
            d = (k - HZ里程(i) + T2(i)) * Math.Sin(w) + 交点Y(i)
        End If
    End Sub

    Sub 计算桩号()
        If jsff = 1 Then
            ' The first guess is the middle of the route.
            k = 起点里程(1) / 2 + 起点里程(n1) / 2
        Else
            k = xyk(1) / 2 + xyk(n5 + 1) / 2
        End If
        Dim r, s As Decimal
        Do
            If jsff = 1 Then
                交点法中桩坐标()
            Else
                线元法积分计算()
            End If
            c = c - 0
            d = d - 0
            If w < 0 Then w = w + 2 * Math.PI
            ' Projects the survey point (x, y) onto the centreline by iteration. g is the
            ' along-line part of the offset from the current centre point, so k moves by g until
            ' the step falls below 0.3 mm or the offset is nearly perpendicular.
            r = Math.Atan((y - d) / (x - c))
            ' Atan only covers -π/2..π/2, so adding π or 2π puts the bearing into 0..2π. For
            ' example, dx = 1 and dy = 1 gives π/4 + 2π, which the next line folds back to π/4.
            If (x - c > 0) Then
                r = r + 2 * Math.PI
            Else
                r = r + Math.PI
            End If
            If r > 2 * Math.PI Then r = r - 2 * Math.PI
            s = Math.Sin(r - w + Math.PI / 2)
            i = Math.Abs(Math.Sin(r - w + Math.PI / 2))
            g = (((y - d) ^ 2 + (x - c) ^ 2) ^ 0.5) * Math.Sin(r - w + Math.PI / 2)
            If Math.Abs(Math.Sin(r - w + Math.PI / 2)) < 0.000005 Or Math.Abs(g) < 0.0003 Then Exit Do
            k = k + g
            If k < 0 Then k = 0
        Loop
        标高()

        ' Each chainage break passed shifts k by dlhk - dlqk. For example, a break from 1000 to
        ' 1020 turns k = 1050 into 1070.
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

    Sub 线元法积分计算()
        For i = 1 To n5
            If k >= xyk(i) And k <= xyk(i + 1) Then
                线元()
                Exit For
            End If
        Next
    End Sub

    Sub 线元()
        If xyr1(i) = 0 Then
            起点曲率 = 0
        Else : 起点曲率 = 1 / xyr1(i)
        End If
        If xyr2(i) = 0 Then
            终点曲率 = 0
        Else : 终点曲率 = 1 / xyr2(i)
        End If
        w = xyfwj(i)
        等分数 = 2
        辛普生公式()
' Doubles the subdivisions until two results agree. There is no iteration limit.
L:
        等分数 = 等分数 * 2
        Dim xx As Decimal = c, yy As Decimal = d
        辛普生公式()
        If Math.Abs(c - xx) > 0.05 Or Math.Abs(d - yy) > 0.001 Then GoTo L
        ' Simpson error falls as h^4, so one fifteenth of the change is added as a correction.
        c = c + (c - xx) / 15
        d = d + (d - yy) / 15
        w = r
        If r > 2 * Math.PI Then w = r - 2 * Math.PI
        If r < 0 Then w = r + 2 * Math.PI
        ' w keeps the end heading in radians within 0..2π, while r is left in degrees.
        r = w * 180 / Math.PI
    End Sub

    ''' <summary>
    ''' Simpson integration of cos and sin of the heading along an element whose curvature changes
    ''' linearly. Sample spacing is (k - xyk(i)) / 等分数, so 等分数 must be even.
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
        ' After the loop r is the end heading. The even sum already includes the last sample once,
        ' so subtracting it once leaves its Simpson weight of 1.
        c = xyx(i) + h * (Math.Cos(w) + 4 * q + 2 * o - Math.Cos(r)) / 6
        d = xyy(i) + h * (Math.Sin(w) + 4 * s + 2 * p - Math.Sin(r)) / 6
    End Sub

    Sub 读取断链参数()
        Dim objReader As New IO.StreamReader(sFileName, System.Text.Encoding.Default)
        al = objReader.ReadLine()
        For n2 = 0 To 300
            al = objReader.ReadLine
            If al = "" Then Exit For
        Next n2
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
        ' The third line's header decides the method; any header other than 交点X selects line
        ' elements.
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
        Dim v1, v2, v3 As Double
        Dim objReader As New IO.StreamReader(sFileName, System.Text.Encoding.Default)
        ' Five header lines precede the element rows: start chainage, X, Y, bearing and a column
        ' header.
        al = objReader.ReadLine() : al = objReader.ReadLine : al = objReader.ReadLine()
        al = objReader.ReadLine : al = objReader.ReadLine
        For n5 = 0 To 1000
            al = objReader.ReadLine
            If al = "" Then Exit For
        Next n5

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
        v1 = Int(Val(hang(1)))
        ' The bearing is read as dd.mmss. For example, 123.4530 becomes 123 + 45/60 + 30/3600
        ' degrees.
        v2 = Int((Val(hang(1)) - v1) * 100) / 60
        v3 = (Val(hang(1)) * 100 - Int(Val(hang(1)) * 100)) / 36
        xyfwj(1) = ((v1 + v2 + v3) * Math.PI / 180)

        al = objReader1.ReadLine : al = objReader1.ReadLine
        hang = Split(al, ",")
        xyr1(1) = Val(hang(0)) : xyr2(1) = Val(hang(1))
        xycd(1) = Val(hang(2))

        For i2 = 2 To n5
            al = objReader1.ReadLine
            hang = Split(al, ",")
            xyk(i2) = xyk(i2 - 1) + xycd(i2 - 1)
            xyr1(i2) = Val(hang(0)) : xyr2(i2) = Val(hang(1))
            xycd(i2) = Val(hang(2))
            ' Each element's start point and bearing come from integrating the previous element to
            ' its end.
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
        ' The first pass counts rows up to the first empty line, at most 1001. The second reader
        ' then fills arrays sized to that count.
        For n1 = 0 To 1000
            al = objReader.ReadLine
            If al = "" Then Exit For
        Next n1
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
            ' A zero spiral length becomes 1E-10 so that the divisions by Ls stay finite.
            If LS1(i) = 0 Then LS1(i) = 0.0000000001
            If LS2(i) = 0 Then LS2(i) = 0.0000000001
        Next i
        objReader1.Close()
        For i = 1 To n1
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
            ' Deflection is folded into -π..π. 转向信息 is +1 for a positive deflection and -1
            ' otherwise.
            If 转向角(i) < -Math.PI Then 转向角(i) = 转向角(i) + 2 * Math.PI
            If 转向角(i) > Math.PI Then 转向角(i) = 转向角(i) - 2 * Math.PI
            If 转向角(i) > 0 Then 转向信息(i) = 1 Else 转向信息(i) = -1
            ' Separate tangent lengths allow unequal entry and exit spirals.
            T1(i) = (P2(i) - P1(i)) / 2 / Math.Tan(转向信息(i) * 转向角(i) / 2) + 0.5 * (P1(i) + P2(i) + 2 * 交点半径(i)) * Math.Tan(转向信息(i) * 转向角(i) / 2) + M1(i)
            T2(i) = (P1(i) - P2(i)) / 2 / Math.Tan(转向信息(i) * 转向角(i) / 2) + 0.5 * (P1(i) + P2(i) + 2 * 交点半径(i)) * Math.Tan(转向信息(i) * 转向角(i) / 2) + M2(i)
            曲线全长(i) = 交点半径(i) * 转向信息(i) * 转向角(i) + LS1(i) / 2 + LS2(i) / 2
            圆曲线长(i) = 交点半径(i) * 转向信息(i) * 转向角(i) - LS1(i) / 2 - LS2(i) / 2
        Next i
        交点里程(1) = 交点里程(0) + 交点距离(1)
        For i = 2 To n1 + 1
            交点里程(i) = 交点里程(i - 1) - T1(i - 1) + 曲线全长(i - 1) + 交点距离(i) - T2(i - 1)
        Next i
        For i = 1 To n1
            ZH里程(i) = 交点里程(i) - T1(i)
            HY里程(i) = ZH里程(i) + LS1(i)
            YH里程(i) = HY里程(i) + 圆曲线长(i)
            HZ里程(i) = YH里程(i) + LS2(i)
            起点里程(i) = ZH里程(i)
        Next i
        起点里程(1) = 交点里程(0)
        For i = 1 To n1 - 1
            终点里程(i) = ZH里程(i + 1)
        Next i
        终点里程(n1) = 交点里程(n1 + 1)
    End Sub

    Sub 边坡计算()
        ' When m = 0 or zzb equals 路肩高, no branch runs and the previous table and bounds stay.
        If m < 0 And zzb < 路肩高 Then
            边坡参数 = 左填方
            c1 = 1
            ' Each slope step uses three columns: width, height and ratio. Fill starts at column 1
            ' and cut at column 3.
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
        ' After the loop, n19 is c2 + 3, the column that holds the ditch depth.
        If zzb < 路肩高 Then
            边坡(0, 0) = 0
        Else
            挖方水沟深 = 1 * 边坡参数(i - 1, n19) + lcc * (1 * 边坡参数(i, n19) - 1 * 边坡参数(i - 1, n19)) / duan
            挖方水沟宽 = 1 * 边坡参数(i - 1, 2) + lcc * (1 * 边坡参数(i, 2) - 1 * 边坡参数(i - 1, 2)) / duan
        End If
    End Sub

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
                ' When the flag is not 1, the smooth curve 3t² - 2t³ is used. At t = 0.5 the
                ' change is half.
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

                ' The shoulder slope is never flatter than -0.03.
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
        ' Every calculation needs the project folder chosen through the edit menu.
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

    Private Sub 编辑BToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 编辑BToolStripMenuItem.Click
        FolderBrowserDialog1.SelectedPath = path3
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            path1 = FolderBrowserDialog1.SelectedPath
        Else
            MsgBox("已放弃打开项目，未读取到数据！")
            Exit Sub
        End If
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
End Class
