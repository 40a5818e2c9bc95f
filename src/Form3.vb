Public Class Form3
    ''' <summary>
    ''' For each row with a 桩号: the point at the row's 偏距 (negative left), the design height
    ''' and the tangent bearing there.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        For 行号 As Integer = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows(行号).IsNewRow OrElse Convert.ToString(DataGridView1.Item(1, 行号).Value) = "" Then Continue For
            k = Val(DataGridView1.Item(1, 行号).Value)
            m = Val(DataGridView1.Item(2, 行号).Value)
            ' The shown chainage becomes continuous chainage as Form5 turns it.
            For j As Integer = 1 To n2
                If k > dlqk(j) Then k = k + dlqk(j) - dlhk(j)
            Next
            If jsff = 1 Then
                Form1.交点法中桩坐标()
            Else
                Form1.线元法积分计算()
            End If
            Form1.标高()
            DataGridView1.Item(0, 行号).Value = 行号 + 1
            DataGridView1.Item(3, 行号).Value = Format(Math.Round(c + m * Math.Cos(w + Math.PI / 2), 3), "##########0.000")
            DataGridView1.Item(4, 行号).Value = Format(Math.Round(d + m * Math.Sin(w + Math.PI / 2), 3), "##########0.000")
            DataGridView1.Item(5, 行号).Value = gaochen
            DataGridView1.Item(6, 行号).Value = Form1.切线方位文本()
        Next
    End Sub
End Class
