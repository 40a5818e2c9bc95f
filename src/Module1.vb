' Module-level public state shared across the program: spreadsheet row text, alignment curve
' arrays, cross-section and side-slope data, AutoCAD COM handles, file paths and mode flags. It
' holds only declarations, so any code can read or overwrite any value, and the order in which
' other code fills and reads them decides their contents.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing

Module Module1

    Public hang() As String 'Excel表格一行数据，数组中有5个数据
    Public al As String
    Public i, n, i2 As Integer
    Public k, m As Double
    Public wtzgd, zzb, duan, lcc As Double '里程和高程

    Public 平台宽, 边坡高, 坡比 As Double
    ''' <summary>
    ''' Arrays declared without bounds start as Nothing and must be ReDim'd before indexing.
    ''' </summary>
    Public 边坡(,) As Double
    Public 平距(), 高差() As Double
    Public 地面线数据() As Double

    Public 左幅边坡数据() As Double
    Public 右幅边坡数据() As Double


    Public 挖方水沟宽, 挖方水沟深 As Double
    Public 左边坡绘图数据() As Double
    Public 右边坡绘图数据() As Double

    Public path1, path2, path3, path4, path5 As String

    Public 断面提示 As String

    Public zbpht() As Double
    Public ybpht() As Double

    ''' <summary>
    ''' A VB bound is the highest index, so each of these two arrays holds eight elements, 0 through
    ''' 7.
    ''' </summary>
    Public 路面数据(7) As Double
    Public 标高标记(7) As Double
    ''' <summary>
    ''' A bound of 5 gives six elements, 0 through 5.
    ''' </summary>
    Public 坡度标记(5) As Double '中央隔离带[0]、路面[1]、土路肩[2]


    Public 水沟(7) As Double '0到7的所表示的数据依次为：土路肩填方坡、土路肩挖方坡、路面超高、路基中心相应高程、原地面高程、土路肩里程、路面宽度、路肩宽度,中分带的宽度

    Public c1, c2 As Integer


    Public 基本参数() As Object

    Public 左路幅(,) As Object
    Public 右路幅(,) As Object

    Public 左填方(,) As Object
    Public 右填方(,) As Object
    Public 左挖方(,) As Object
    Public 右挖方(,) As Object

    Public 路幅(,) As Object

    Public 边坡参数(,) As Object

    Public n1, n2, n3, n4, n5, n6 As Integer
    Public n10, n11, n12, n13, n14 As Integer
    Public n15 As Integer
    Public n16 As Integer
    Public n17 As Integer
    Public n18 As Integer
    Public n19 As Integer

    Public jsff As Integer, dxdn As Integer

    Public 等分数 As Integer

    Public 加宽, 隔离带, 路基横坡, 路肩宽度, 路肩横坡, 路基宽, 路肩高, 路中线标高, 中心X, 中心Y As Decimal
    '加宽为弯道加入，其他指主要设计参数

    Public 图层, 颜色, sFileName, 文字 As String
    Public 字高 As Double

    ''' <summary>
    ''' Typed As Object, so every member call on these is late-bound and resolved at run time.
    ''' </summary>
    Public acadApp, ThisDrawing, layerObj, pline2DObj, dmx, zbp, ybp, zlm, ylm, zsg, ysg, currLineType As Object
    Public dlqk() As Object
    Public dlhk() As Object
    Public 起点里程(), 交点里程(), 交点X(), 交点Y(), LS1(), LS2(), 交点半径(), T1(), T2(), B1(), B2(), M1(), M2(), P1(), P2(), 曲线全长(), 圆曲线长(), 终点里程(), 转向角(), 转向信息(), 方位角(), ZH里程(), HY里程(), YH里程(), HZ里程(), 交点距离() As Decimal 'decimal是浮点型 共28位数，小数点后面有多少位是可以设置的。
    Public sjdk(), sjdh(), sjdr(), sjdt(), jdi1(), jdi2(), sqd(), xyk(), xyx(), xyy(), xyfwj(), xyr1(), xyr2(), xycd() As Double
    Public v1, c, z, d, s, w, g, gaochen, x, y, u, ls3, o, h, q, pj, 起点曲率, 终点曲率, p, r, v, b As Double
    ''' <summary>
    ''' Each array holds three Doubles, indices 0 to 2, matching the X, Y, Z point arrays the
    ''' AutoCAD COM API takes.
    ''' </summary>
    Public 点(2), startPoint(2), endPoint(2) As Double

    Public 导线点(,) As Object

    Public ztfbp, zwfbp, ytfbp, ywfbp, lj相交线 As Object
    Public ztfsj(), zwfsj(), ytfsj(), ywfsj(), intPoints(), intPoints1(), ztflm(), zwflm(), ytflm(), ywflm() As Double
    ''' <summary>
    ''' Created when the module is first used, sized from the PictureBox on Form5's default instance
    ''' at that moment.
    ''' </summary>
    Public 图片1 As Bitmap = New Bitmap(My.Forms.Form5.PictureBox1.Width, My.Forms.Form5.PictureBox1.Height)

    Public 新建CAD, 编辑参数, 确定是编辑还是输入 As Boolean

    Public L里程(), L挖方断面积(), L填方断面积() As Double

    Public 计算起点, 计算终点 As Double

End Module
