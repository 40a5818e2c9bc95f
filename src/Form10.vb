Public Class Form10
    ''' <summary>
    ''' For each measured slope point (X, Y, 实测Z): its chainage and offset, the design height of
    ''' the roadbed section there, and the cut (positive) or fill (negative) left.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        For 行号 As Integer = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows(行号).IsNewRow OrElse Convert.ToString(DataGridView1.Item(1, 行号).Value) = "" OrElse Convert.ToString(DataGridView1.Item(2, 行号).Value) = "" Then Continue For
            x = Val(DataGridView1.Item(1, 行号).Value)
            y = Val(DataGridView1.Item(2, 行号).Value)
            Dim 实测Z As Double = Val(DataGridView1.Item(3, 行号).Value)
            Form1.计算桩号()
            ' The section is laid out relative to the design centre height.
            中心X = 0 : 中心Y = 0
            zzb = 实测Z - gaochen
            Form1.路幅计算()
            Form1.确定左幅路面()
            路肩高 = 路面数据(1)
            Form1.边坡计算()
            Dim 设计Z As Double = Math.Round(gaochen + Form1.线上高程(Form1.设计断面线(), Math.Abs(m)), 3)
            DataGridView1.Item(0, 行号).Value = 行号 + 1
            DataGridView1.Item(4, 行号).Value = k
            DataGridView1.Item(5, 行号).Value = m
            DataGridView1.Item(6, 行号).Value = 设计Z
            DataGridView1.Item(7, 行号).Value = Math.Round(实测Z - 设计Z, 3)
        Next
    End Sub
End Class
