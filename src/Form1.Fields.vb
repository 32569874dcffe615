' Holds Form1's shared state: a query over chtable, seating-layout collections and counters,
' drawing fonts, brushes and a pen, Excel interop handles and data tables. Instance field
' initializers run in declaration order before the constructor body, so the working fields from w
' through bttozs copy the mr-prefixed defaults once at construction, and changing one afterwards
' does not change the other.
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    '公用连接语句    
    Public sqlch As String = "select [id],[姓名],[单位],[级别],[职务],[级别号] from chtable"
    ''做出排座表
    Private tcx As New ArrayList()
    ''做出排座表1
    Private tcx1 As New ArrayList()
    Private tcxsum As Integer
    ''作出摆放，数组代表行，序号意味一行，内容代表一行人数
    Private thc(,) As Integer
    '每行的人数
    Private tpais As Integer

    ''摆放的座位数
    Private tzws As Integer
    Private tgzw As New ArrayList()
    '' ture 正向，false从后向前

    ''左  右，默认正向 true 
    Private tzhleft As Boolean
    ''第一，第三列是否正向  true 默认正向
    Private trz1 As Boolean
    Private trz3 As Boolean
    Private tlx As Boolean
    ''间距

    Private tky As Single
    '数据表 排座
    Private t As DataTable
    Private extable As New Data.DataTable()
    Private itmix As Integer
    '每行多少字
    Private mrh As Integer = 26
    Private mrw As Integer = 43
    Private mrfm As New Font("宋体", 8)
    Private mrb As New SolidBrush(Color.Black)
    ''' <summary>
    ''' If a font family such as mvboil is not installed, the Font constructor substitutes a default
    ''' family instead of throwing.
    ''' </summary>
    Private mrfh As New Font("mvboil", 6, FontStyle.Bold)
    Private mrfhx As New Font("mvboil", 6)
    Private mrb1 As New SolidBrush(Color.Blue)
    Private mrb2 As New SolidBrush(Color.Black)
    Private mrfbti As New Font("宋体", 18)
    Private mrfbti1 As New Font("宋体", 12)
    Private mrbbti As New SolidBrush(Color.Black)
    Private mrbbti1 As New SolidBrush(Color.Black)
    Private mrbth As Single = 80
    Private mrbt1h As Single = 80
    Private mrbttozs As Single = 60
    ''正常使用函数变量
    Private mypen As New Pen(Brushes.Black, 1)
    Private fh As New Font("mvboil", 6, FontStyle.Bold)
    Private fhx As New Font("mvboil", 6)
    Private fbti As New Font("宋体", 18)
    Private fbti1 As New Font("宋体", 12)
    Private fm As New Font("楷体", 8)
    Private b As New SolidBrush(Color.Black)
    Private b1 As New SolidBrush(Color.Blue)
    Private b2 As New SolidBrush(Color.Black)
    Private bbti As New SolidBrush(Color.Black)
    Private bbti1 As New SolidBrush(Color.Black)
    ''' <summary>
    ''' Integer and Single values are copied, so w starts at 43 and h at 26, and later edits to mrw
    ''' or mrh leave these fields unchanged.
    ''' </summary>
    Private w As Integer = mrw
    Private h As Integer = mrh
    Private jg As Integer = 3
    Private bth As Single = mrbth
    Private bt1h As Single = mrbt1h
    Private bttozs As Single = mrbttozs
    Private hccc(,) As Integer
    ''' <summary>
    ''' These COM references stay Nothing until assigned elsewhere in the class.
    ''' </summary>
    Private xlApp As Microsoft.Office.Interop.Excel.Application
    Private xlBook As Microsoft.Office.Interop.Excel.Workbook
    Private xlSheet As Microsoft.Office.Interop.Excel.Worksheet
    Private xlsName As String
    Private exdata As New DataTable()
    ''防止读取文件后 弹改窗口
    Private xdws As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws;
        ' components is checked because it is Nothing when the designer added none, and it is
        ' skipped when disposing is False, as in a finalizer call.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
