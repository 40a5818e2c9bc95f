Imports System.Reflection
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: project folders of parameter files, dialogs answered from a timer, and
''' clicks on buttons of forms that stay hidden (Form1's date check closes it when shown, so the
''' tests begin behind it and its MDI children are never on screen).
''' </summary>
Public Module 测试工具
    ' A 交点法 alignment: from (1000, 1000) north 500 m to JD1, a 30° right turn with 60 m spirals
    ' and R = 500, then 600 m on. Crest VIP at 300 (T = 50), sag VIP at 750 (R = 2000).
    Public Const 交点法平面 As String = "起点里程,起点X,起点Y,终点X,终点Y|0,1000,1000,2019.6152422707,1300|交点X,交点Y,缓和曲线1,缓和曲线2,半径|1500,1000,60,60,500"
    Public Const 线元法平面 As String = "起点里程,500|起点X,2000|起点Y,3000|起点方位角,45.3000|起点半径,终点半径,长度|0,0,100|0,300,50|300,300,80|300,0,50|0,0,100"
    Public Const 竖曲线 As String = "里程,高程,半径|0,100,0|300,106,3000|750,100,2000|1200,109,0"
    Public Const 无断链 As String = "断前里程,断后里程"

    ''' <summary>A new folder holding the files given as name, content pairs ("|" ends a line).</summary>
    Function 新项目(ParamArray 文件() As String) As String
        Dim 文件夹 As String = Path.Combine(Path.GetTempPath(), "道路" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(文件夹)
        For j As Integer = 0 To 文件.Length - 1 Step 2
            File.WriteAllText(Path.Combine(文件夹, 文件(j)), 文件(j + 1).Replace("|", vbCrLf) & vbCrLf, Text.Encoding.Default)
        Next
        Return 文件夹
    End Function

    ''' <summary>Opens the folder through 项目 › 打开 as a user would.</summary>
    Function 打开项目(ByVal 平面 As String, ByVal 断链 As String, ParamArray 其他() As String) As String
        Dim 文件夹 As String = 新项目({"平面参数.txt", 平面, "竖曲线参数.txt", 竖曲线, "断链参数.txt", 断链}.Concat(其他).ToArray())
        path3 = 文件夹
        Using 应答 As New 对话框应答()
            项目.Forms.Form1.打开OToolStripMenuItem.PerformClick()
            Assert.Empty(应答.消息)
        End Using
        Return 文件夹
    End Function

    ''' <summary>Raises a control's Click as a click on it would.</summary>
    Sub 点击(ByVal 控件 As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(控件, {EventArgs.Empty})
    End Sub

    Function 所有控件(ByVal 容器 As Control) As IEnumerable(Of Control)
        Return 容器.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(所有控件(c)))
    End Function

    Function 单元格(ByVal 表格 As DataGridView, ByVal 行 As Integer, ByVal 列 As Integer) As String
        Return Convert.ToString(表格.Item(列, 行).Value)
    End Function

    ''' <summary>
    ''' While it lives, answers every modal dialog: a file dialog through its Open or Save button,
    ''' any other with OK, or each with Cancel when so made. Keeps the text of each message box.
    ''' </summary>
    Public Class 对话框应答
        Implements IDisposable
        Public ReadOnly 消息 As New List(Of String)
        Private ReadOnly 计时器 As New Timer With {.Interval = 50}
        Private ReadOnly 取消 As Boolean

        Sub New(Optional ByVal 取消 As Boolean = False)
            Me.取消 = 取消
            AddHandler 计时器.Tick, AddressOf 应答
            计时器.Start()
        End Sub

        Private Sub 应答(ByVal sender As Object, ByVal e As EventArgs)
            For Each 窗体 As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible).ToList()
                Dim 文本 As FieldInfo = 窗体.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If 文本 IsNot Nothing Then 消息.Add(文本.GetValue(窗体))
                Dim 按钮 As Button = 所有控件(窗体).OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Open" OrElse b.Text = "Save")
                If 取消 Then
                    窗体.DialogResult = DialogResult.Cancel
                ElseIf 按钮 IsNot Nothing Then
                    按钮.PerformClick()
                Else
                    窗体.DialogResult = DialogResult.OK
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            计时器.Dispose()
        End Sub
    End Class
End Module
