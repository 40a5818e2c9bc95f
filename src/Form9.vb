''' <summary>
''' Edits one parameter table in DataGridView1 and saves it as comma-separated text. The copy,
''' paste, row-delete and row-insert handlers hand the grid to Form1's shared helpers. Button3 picks
''' a file name from the window title and writes the rows to path4 or path1, depending on the shared
''' flag 编辑参数. Button4 sets that flag from 确定是编辑还是输入, then closes this form and shows Form7 inside
''' Form1.
''' </summary>
Public Class Form9
    Private Sub 复制ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制ToolStripMenuItem.Click
        Clipboard.Clear()
        ' GetClipboardContent packages only the selected cells, in the grid's own text formats.
        Clipboard.SetDataObject(Me.DataGridView1.GetClipboardContent)
    End Sub

    Private Sub 粘贴ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 粘贴ToolStripMenuItem.Click
        Form1.粘贴表格(Me.DataGridView1)
    End Sub

    ''' <summary>
    ''' The button and the menu item run the same delete.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, 删除一行ToolStripMenuItem.Click
        Form1.删除当前行(Me.DataGridView1)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, 插入一行ToolStripMenuItem.Click
        Form1.插入空行(Me.DataGridView1)
    End Sub

    Private Sub 清除内容ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 清除内容ToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To Me.DataGridView1.SelectedCells.Count - 1
            ' Cells get empty text, which the save loop reads as blank.
            Me.DataGridView1.SelectedCells(i).Value = ""
        Next
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim name As String = ""
        Dim stral As String = ""

        ' The entry ("输入") title and the edit ("编辑") title of each table map to the same file.
        ' Each name starts with a backslash so it can be joined to a folder path.
        If Me.Text = "输入交点法平面参数" Or Me.Text = "输入线元法平面参数" Or Me.Text = "编辑交点法平面参数" Or Me.Text = "编辑线元法平面参数" Then
            name = "\平面参数.txt"
        End If
        If Me.Text = "输入竖曲线参数" Or Me.Text = "编辑竖曲线参数" Then
            name = "\竖曲线参数.txt"
        End If
        If Me.Text = "输入断链参数" Or Me.Text = "编辑断链参数" Then
            name = "\断链参数.txt"
        End If
        If Me.Text = "输入导线点参数" Or Me.Text = "编辑导线点参数" Then
            name = "\导线点参数.txt"
        End If
        If Me.Text = "输入路基参数" Or Me.Text = "编辑路基参数" Then
            name = "\路基参数.txt"
        End If
        If Me.Text = "输入隧道参数" Or Me.Text = "编辑隧道参数" Then
            name = "\隧道参数.txt"
        End If
        If Me.Text = "输入左路幅参数" Or Me.Text = "编辑左路幅参数" Then
            name = "\左路幅参数.txt"
        End If
        If Me.Text = "输入右路幅参数" Or Me.Text = "编辑右路幅参数" Then
            name = "\右路幅参数.txt"
        End If
        If Me.Text = "输入左幅填方参数" Or Me.Text = "编辑左幅填方参数" Then
            name = "\左幅填方参数.txt"
        End If
        If Me.Text = "输入左幅挖方参数" Or Me.Text = "编辑左幅挖方参数" Then
            name = "\左幅挖方参数.txt"
        End If
        If Me.Text = "输入右幅填方参数" Or Me.Text = "编辑右幅填方参数" Then
            name = "\右幅填方参数.txt"
        End If
        If Me.Text = "输入右幅挖方参数" Or Me.Text = "编辑右幅挖方参数" Then
            name = "\右幅挖方参数.txt"
        End If

        ' The grid's last row is left out. Saving stops at the first row whose first cell is
        ' empty, so any rows below that gap are not written.
        For i = 0 To Me.DataGridView1.RowCount - 2
            If Me.DataGridView1.Item(0, i).Value = "" Then
                Exit For
            End If
            For n = 0 To Me.DataGridView1.ColumnCount - 1
                ' The last column never gets a comma.
                If n = Me.DataGridView1.ColumnCount - 1 Then
                    stral = stral & Me.DataGridView1.Item(n, i).Value
                Else
                    ' A comma follows a value unless every later cell is empty, so blank cells
                    ' leave no trailing comma. For example, cells "1","2","","" give "1,2" and
                    ' "1","","3","" give "1,,3".
                    If Enumerable.Range(n + 1, Me.DataGridView1.ColumnCount - n - 1).All(Function(列) Me.DataGridView1.Item(列, i).Value = "") Then
                        stral = stral & Me.DataGridView1.Item(n, i).Value
                    Else
                        stral = stral & Me.DataGridView1.Item(n, i).Value & ","
                    End If
                End If
            Next
            ' Rows are joined with CRLF. For example, with RowCount 5, rows 0 to 3 are read and
            ' line breaks follow rows 0, 1 and 2. If the loop exits early, the break already added
            ' after the last written row stays.
            If i < Me.DataGridView1.RowCount - 2 Then
                stral = stral & vbCrLf
            End If

        Next


        ' The text goes out as a one-element array, so WriteAllLines adds one final line ending.
        ' Encoding.Default writes in the system's default code page.
        If 编辑参数 = False Then
            Dim file As String() = {stral}
            System.IO.File.WriteAllLines(path4 + name, file, System.Text.Encoding.Default)

        Else
            Dim file As String() = {stral}

            System.IO.File.WriteAllLines(path1 + name, file, System.Text.Encoding.Default)
        End If
        MsgBox("参数已保存到文件！", MsgBoxStyle.OkOnly, "提示")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        编辑参数 = 确定是编辑还是输入

        Me.Close()
        Form7.MdiParent = Form1
        Form7.Show()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Ticking the box hides the row and column headers; clearing it shows them again.
        If CheckBox1.Checked Then
            DataGridView1.ColumnHeadersVisible = False
            DataGridView1.RowHeadersVisible = False


        Else
            DataGridView1.ColumnHeadersVisible = True
            DataGridView1.RowHeadersVisible = True
        End If
    End Sub
End Class
