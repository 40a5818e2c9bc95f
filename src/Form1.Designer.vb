<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.打开项目 = New System.Windows.Forms.ToolStripMenuItem()
        Me.打开OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.新建 = New System.Windows.Forms.ToolStripMenuItem()
        Me.编辑BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.附合导线平差ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.坐标计算ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.计算坐标ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.计算桩号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.结构物角点ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.隧道ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.单点测量ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.断面测量ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.断面成图ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.绘断面图ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.挖填边坡测量ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.横断面测量ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.横断面绘图ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.绘线路平面图ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.帮助 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "请选择项目参数文件夹"
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "断面测量保存数据.txt"
        Me.OpenFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        Me.OpenFileDialog1.InitialDirectory = "Desktop"
        Me.OpenFileDialog1.Title = "请选择断面测量数据文件"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.打开项目, Me.附合导线平差ToolStripMenuItem, Me.坐标计算ToolStripMenuItem, Me.隧道ToolStripMenuItem, Me.绘断面图ToolStripMenuItem, Me.绘线路平面图ToolStripMenuItem, Me.帮助})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '打开项目
        '
        Me.打开项目.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.打开OToolStripMenuItem, Me.新建, Me.编辑BToolStripMenuItem})
        Me.打开项目.Name = "打开项目"
        Me.打开项目.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.打开项目.Size = New System.Drawing.Size(59, 20)
        Me.打开项目.Text = "项目(F)"
        '
        '打开OToolStripMenuItem
        '
        Me.打开OToolStripMenuItem.Image = CType(resources.GetObject("打开OToolStripMenuItem.Image"), System.Drawing.Image)
        Me.打开OToolStripMenuItem.Name = "打开OToolStripMenuItem"
        Me.打开OToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.打开OToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.打开OToolStripMenuItem.Text = "打开(O)"
        '
        '新建
        '
        Me.新建.Name = "新建"
        Me.新建.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.新建.Size = New System.Drawing.Size(153, 22)
        Me.新建.Text = "新建(N)"
        '
        '编辑BToolStripMenuItem
        '
        Me.编辑BToolStripMenuItem.Name = "编辑BToolStripMenuItem"
        Me.编辑BToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.编辑BToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.编辑BToolStripMenuItem.Text = "编辑(B)"
        '
        '附合导线平差ToolStripMenuItem
        '
        Me.附合导线平差ToolStripMenuItem.Name = "附合导线平差ToolStripMenuItem"
        Me.附合导线平差ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.附合导线平差ToolStripMenuItem.Size = New System.Drawing.Size(107, 20)
        Me.附合导线平差ToolStripMenuItem.Text = "附合导线平差(D)"
        '
        '坐标计算ToolStripMenuItem
        '
        Me.坐标计算ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.计算坐标ToolStripMenuItem, Me.计算桩号ToolStripMenuItem, Me.结构物角点ToolStripMenuItem})
        Me.坐标计算ToolStripMenuItem.Name = "坐标计算ToolStripMenuItem"
        Me.坐标计算ToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.坐标计算ToolStripMenuItem.Text = "测量计算"
        '
        '计算坐标ToolStripMenuItem
        '
        Me.计算坐标ToolStripMenuItem.Name = "计算坐标ToolStripMenuItem"
        Me.计算坐标ToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.计算坐标ToolStripMenuItem.Text = "计算坐标"
        '
        '计算桩号ToolStripMenuItem
        '
        Me.计算桩号ToolStripMenuItem.Name = "计算桩号ToolStripMenuItem"
        Me.计算桩号ToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.计算桩号ToolStripMenuItem.Text = "计算桩号"
        '
        '结构物角点ToolStripMenuItem
        '
        Me.结构物角点ToolStripMenuItem.Name = "结构物角点ToolStripMenuItem"
        Me.结构物角点ToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.结构物角点ToolStripMenuItem.Text = "结构物角点"
        '
        '隧道ToolStripMenuItem
        '
        Me.隧道ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.单点测量ToolStripMenuItem, Me.断面测量ToolStripMenuItem, Me.断面成图ToolStripMenuItem})
        Me.隧道ToolStripMenuItem.Name = "隧道ToolStripMenuItem"
        Me.隧道ToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.隧道ToolStripMenuItem.Text = "隧道"
        '
        '单点测量ToolStripMenuItem
        '
        Me.单点测量ToolStripMenuItem.Name = "单点测量ToolStripMenuItem"
        Me.单点测量ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.单点测量ToolStripMenuItem.Text = "单点测量"
        '
        '断面测量ToolStripMenuItem
        '
        Me.断面测量ToolStripMenuItem.Name = "断面测量ToolStripMenuItem"
        Me.断面测量ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.断面测量ToolStripMenuItem.Text = "断面测量"
        '
        '断面成图ToolStripMenuItem
        '
        Me.断面成图ToolStripMenuItem.Name = "断面成图ToolStripMenuItem"
        Me.断面成图ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.断面成图ToolStripMenuItem.Text = "断面成图"
        '
        '绘断面图ToolStripMenuItem
        '
        Me.绘断面图ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.挖填边坡测量ToolStripMenuItem, Me.横断面测量ToolStripMenuItem, Me.横断面绘图ToolStripMenuItem})
        Me.绘断面图ToolStripMenuItem.Name = "绘断面图ToolStripMenuItem"
        Me.绘断面图ToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.绘断面图ToolStripMenuItem.Text = "路基"
        '
        '挖填边坡测量ToolStripMenuItem
        '
        Me.挖填边坡测量ToolStripMenuItem.Name = "挖填边坡测量ToolStripMenuItem"
        Me.挖填边坡测量ToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.挖填边坡测量ToolStripMenuItem.Text = "挖填边坡测量"
        '
        '横断面测量ToolStripMenuItem
        '
        Me.横断面测量ToolStripMenuItem.Name = "横断面测量ToolStripMenuItem"
        Me.横断面测量ToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.横断面测量ToolStripMenuItem.Text = "横断面测量"
        '
        '横断面绘图ToolStripMenuItem
        '
        Me.横断面绘图ToolStripMenuItem.Name = "横断面绘图ToolStripMenuItem"
        Me.横断面绘图ToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.横断面绘图ToolStripMenuItem.Text = "横断面绘图"
        '
        '绘线路平面图ToolStripMenuItem
        '
        Me.绘线路平面图ToolStripMenuItem.Name = "绘线路平面图ToolStripMenuItem"
        Me.绘线路平面图ToolStripMenuItem.Size = New System.Drawing.Size(89, 20)
        Me.绘线路平面图ToolStripMenuItem.Text = "绘线路平面图"
        '
        '帮助
        '
        Me.帮助.Name = "帮助"
        Me.帮助.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.帮助.Size = New System.Drawing.Size(59, 20)
        Me.帮助.Text = "帮助(H)"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(792, 426)
        Me.Controls.Add(Me.MenuStrip1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "道路速测内业处理"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Public WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 打开项目 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮助 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 附合导线平差ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 绘线路平面图ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新建 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 打开OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 编辑BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 绘断面图ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 挖填边坡测量ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 横断面测量ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 横断面绘图ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 坐标计算ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 计算坐标ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 计算桩号ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 结构物角点ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 隧道ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 单点测量ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 断面测量ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 断面成图ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
