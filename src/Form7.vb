Public Class Form7
    ''' <summary>
    ''' Opens Form9 for the chosen kind, titled 编辑 or 输入 and the kind. When editing, the kind's
    ''' file in path1 fills the grid a row a line and a cell a field, header included, so that
    ''' 保存参数 writes it back unchanged.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, ListBox1.DoubleClick
        If ListBox1.SelectedItem Is Nothing Then Exit Sub
        Dim 种类 As String = ListBox1.SelectedItem
        Dim 文件名 As String = path1 + "\" + 种类.Replace("交点法", "").Replace("线元法", "") + ".txt"
        Dim 行 As New List(Of String())
        确定是编辑还是输入 = 编辑参数
        If 编辑参数 Then
            Form9.Text = "编辑" + 种类
            If IO.File.Exists(文件名) Then
                For Each 行文本 As String In IO.File.ReadAllLines(文件名, System.Text.Encoding.Default)
                    If 行文本 = "" Then Exit For
                    行.Add(Split(行文本, ","))
                Next
            End If
        Else
            Form9.Text = "输入" + 种类
        End If
        Form9.DataGridView1.Rows.Clear()
        Form9.DataGridView1.ColumnCount = Math.Max(16, 行.Select(Function(字段) 字段.Length).DefaultIfEmpty().Max())
        For Each 字段() As String In 行
            Form9.DataGridView1.Rows.Add(字段)
        Next
        Form9.MdiParent = Form1
        Form9.Show()
        Me.Hide()
    End Sub
End Class
