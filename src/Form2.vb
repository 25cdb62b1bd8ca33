' Declares, for one part of a designer-marked partial form class, the WithEvents controls and the
' form-level fields holding drawing objects, angles, counters, strings and Object values.
Imports System.Media
Imports system.Math
Imports System.Timers
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports System.Drawing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause on these controls attach automatically, and
    ''' assigning another control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents B3 As System.Windows.Forms.Button
    Friend WithEvents HM9 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' NumericUpDown exposes its value as Decimal, so storing it in Integer or Double fields needs
    ''' a conversion.
    ''' </summary>
    Friend WithEvents T130 As System.Windows.Forms.NumericUpDown
    Friend WithEvents T129 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button

    Dim bmp As Bitmap
    Dim bmpsize As Single
    Dim gr As Graphics
    Dim pb As Point
    Dim po As PointF
    Dim Pzz As System.Drawing.Image
    Dim PzzSave As System.Drawing.Bitmap
    '全局变量:
    Dim ZiTing As Integer
    ''' <summary>
    ''' The trailing As Double applies to all three names in this Dim, so each one is a Double that
    ''' starts at 0.
    ''' </summary>
    Dim SJiaoDu, JJiaoDu, XJiaoDu As Double '起始角度 间隔角度
    Dim QuanShu, ZhuanShu As Integer '当前第几圈,第几转
    Dim DanCiJiaoDu As Double '次间隔角度,最终角度
    Dim JiangPinStr As String '转到了谁
    ''' <summary>
    ''' The array has no bounds yet and stays Nothing until it is assigned or ReDim'd, so indexing
    ''' it earlier throws NullReferenceException.
    ''' </summary>
    Dim a() As Object '修改过的数组
    Dim aStr As String '替代Form1.Jpsl 当等于Jpsl的时候
    Dim JiangXiangID As Object '奖项id
    Dim JiangName As String '奖项名
    Dim JiangJD As Double '奖项降低速度
    Dim JiangMusic As String '奖音乐类型
    Dim ChuJiangFangShi As String '出奖方式
    Dim GDMusic As String '滚动音乐
    Dim QiDongZhuangTai As Integer
    Dim NeiDingKaiGuan As Integer '1时才允许内定 0时软件控制 随便出奖
    Dim KuaiJieJianBoolean As Boolean
    Dim LianXi As String '还剩几个

    ''''''''缩小相关'''''''''''''''''''''''''''''''''''''''''''''
    Const Int_SmallSize As Integer = 2560
    Const Int_SmallSize1 As Integer = 500

    '''''''''''''''''''''''''''''''''''''''''''''''''''''
    Dim ChouJiangHaoMaArr As Object '自定义抽奖号码
    ''' <summary>
    ''' The Region starts as Nothing and the Point as (0, 0) until they are set.
    ''' </summary>
    Dim oOriginalRegion As Region
    Dim oPointClicked As Point
End Class
