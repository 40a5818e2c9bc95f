Imports Autodesk.AutoCAD.Interop.Common

Public Class Form2
    ''' <summary>
    ''' Draws each measured cross section of the chosen file into AutoCAD: the ground line, the
    ''' centre line, each side's design section and the chainage, laid out as Form12 lays out its
    ''' sections. Heights are drawn relative to the design centre height gaochen.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Drawing needs an open parameter folder; while path1 is empty the user is told so and no
        ' measurement file is asked for.
        If path1 = "" Then
            MsgBox("未打开参数文件夹")
            Exit Sub
        End If
        If Form1.OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            path2 = Form1.OpenFileDialog1.FileName
        Else
            MsgBox("未选择断面测量数据文件")
            Exit Sub
        End If
        Form1.ConnectToAcad()
        acadApp.Visible = True
        ' The three layers are made before anything is drawn, because each entity below is put on
        ' one of them by name.
        layerObj = ThisDrawing.Layers.Add("里程")
        layerObj.color = AcColor.acGreen
        layerObj = ThisDrawing.Layers.Add("设计线")
        layerObj.color = AcColor.acRed
        layerObj = ThisDrawing.Layers.Add("实测线")
        layerObj.color = AcColor.acYellow
        字高 = TextBox4.Text
        Dim 断面 As New List(Of String)
        Using MyFile As New IO.StreamReader(path2, System.Text.Encoding.Default)
            Do
                al = MyFile.ReadLine
                ' ReadLine gives Nothing at the end of the file, and Nothing equals "" in a Visual
                ' Basic string comparison, so reading stops there or at the first blank line;
                ' lines after a blank one are never drawn.
                If al = "" Then Exit Do
                断面.Add(al)
            Loop
        End Using
        For nn As Integer = 1 To 断面.Count
            hang = Split(断面(nn - 1), ",")
            ' gaochen needs continuous chainage; the roadbed tables use the shown one.
            Dim 显示里程 As Double = Val(hang(0))
            k = 显示里程
            For j As Integer = 1 To n2
                ' Every break whose dlqk(j) the chainage passes shifts it by dlqk(j) - dlhk(j):
                ' with one break from 800 to 810, a shown 900 becomes 890 and a shown 700 stays
                ' 700.
                If k > dlqk(j) Then k = k + dlqk(j) - dlhk(j)
            Next
            Form1.标高()
            ' k goes back to the shown chainage once gaochen is set, so the roadbed routines and
            ' the label below use it.
            k = 显示里程
            中心X = TextBox1.Text * Int(nn / TextBox3.Text - 0.01)
            中心Y = (nn - Int(nn / TextBox3.Text - 0.001) * TextBox3.Text) * TextBox2.Text
            ' Field 0 is the chainage and field 1 is not read; from field 2 on, each offset,
            ' height pair becomes one vertex, shifted to this section's place and made relative to
            ' gaochen, so twelve fields give ten slots, five vertices.
            ReDim 地面线数据(hang.Length - 3)
            For j As Integer = 2 To hang.Length - 2 Step 2
                地面线数据(j - 2) = Val(hang(j)) + 中心X
                地面线数据(j - 1) = Val(hang(j + 1)) - gaochen + 中心Y
            Next
            dmx = ThisDrawing.ModelSpace.AddLightWeightPolyline(地面线数据)
            dmx.Layer = "实测线"
            For 边 As Integer = -1 To 1 Step 2
                m = 边
                Form1.路幅计算()
                ' zzb first holds the ground height under the section centre for 确定左幅路面, then the
                ' ground height at 路面数据(0) for 边坡计算, so the two calls must keep this order.
                zzb = Form1.线上高程(地面线数据, 中心X) - 中心Y
                Form1.确定左幅路面()
                路肩高 = 路面数据(1) - 中心Y
                zzb = Form1.线上高程(地面线数据, 路面数据(0)) - 中心Y
                Form1.边坡计算()
                Dim 设计线() As Double = Form1.设计断面线()
                For j As Integer = 0 To 设计线.Length - 1 Step 2
                    设计线(j) = 中心X + 边 * 设计线(j)
                Next
                pline2DObj = ThisDrawing.ModelSpace.AddLightWeightPolyline(设计线)
                pline2DObj.Layer = "设计线"
            Next
            Form1.确定路中心线()
            pline2DObj = ThisDrawing.ModelSpace.AddLine(startPoint, endPoint)
            pline2DObj.Layer = "设计线"
            点(0) = 中心X
            文字 = Format(Math.Round(k - 1000 * Int(k / 1000), 3), "000.###")
            文字 = ComboBox1.Text & Int(k / 1000) & "+" & 文字
            ' The label splits k into kilometres and a three-digit remainder: 1234.5 gives the
            ' combo's prefix followed by 1+234.5, and 34.5 gives 0+034.5.
            pline2DObj = ThisDrawing.ModelSpace.AddText(文字, 点, 字高)
            pline2DObj.Layer = "里程"
        Next
        ' Zooming once after the loop brings every section into view.
        acadApp.ZoomAll()
    End Sub
End Class
