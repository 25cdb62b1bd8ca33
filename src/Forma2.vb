' Declares the controls and state of the form Forma2, a designer-generated partial class whose
' other parts create these controls and use these fields. The WithEvents control fields let
' handlers in any part of the class attach through Handles clauses. The Dim fields at the end hold
' drawing state for a rotating image, angle and count values, and string, number and switch fields
' for the rest of the class. Importing the Registry and RegistryKey classes lets their shared
' members be called without qualification.
Imports Microsoft.Win32.RegistryKey
Imports Microsoft.Win32.Registry
Imports System
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Forma2
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control sits in a Friend WithEvents field, so code anywhere in the assembly can reach
    ''' it. Each field is Nothing until the designer part assigns it. Assigning a new control moves
    ''' any Handles-bound handlers to the new control.
    ''' </summary>
    Friend WithEvents SR2h As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents SR1h As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    ''' <summary>
    ''' The T-numbered fields mix TextBox, CheckBox, NumericUpDown and Button types. Check the type
    ''' before reading Text, Checked or Value from one of them.
    ''' </summary>
    Friend WithEvents T45 As System.Windows.Forms.CheckBox
    Friend WithEvents T48 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents T47 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents T46 As System.Windows.Forms.CheckBox
    Friend WithEvents T49 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents T50 As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents T51 As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents T55 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents T56 As System.Windows.Forms.TextBox
    Friend WithEvents T54 As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents T53 As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents T52 As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents T57 As System.Windows.Forms.CheckBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents T58 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents T59 As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents T60 As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents T61 As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents T62 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' T64 is a Button, not an input, so it raises Click rather than carrying a value like its
    ''' T-numbered neighbours.
    ''' </summary>
    Friend WithEvents T64 As System.Windows.Forms.Button
    Friend WithEvents T63 As System.Windows.Forms.CheckBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents T65 As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents T66 As System.Windows.Forms.TextBox
    Friend WithEvents T72 As System.Windows.Forms.CheckBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents T70 As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents T71 As System.Windows.Forms.TextBox
    Friend WithEvents T69 As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents T68 As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents T67 As System.Windows.Forms.TextBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents T73 As System.Windows.Forms.CheckBox
    Friend WithEvents T75 As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents T74 As System.Windows.Forms.CheckBox
    Friend WithEvents T76 As System.Windows.Forms.CheckBox
    Friend WithEvents T82 As System.Windows.Forms.CheckBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents T86 As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents T87 As System.Windows.Forms.TextBox
    Friend WithEvents T85 As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents T84 As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents T83 As System.Windows.Forms.TextBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    ''' <summary>
    ''' T129, T130, T133 and T138 are NumericUpDown controls whose Value is a Decimal. Storing it in
    ''' an Integer or Double field needs a conversion, and the value stays within each control's
    ''' Minimum and Maximum.
    ''' </summary>
    Friend WithEvents T130 As System.Windows.Forms.NumericUpDown
    Friend WithEvents T129 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabPage shows only after it is added to a TabControl's TabPages collection. Controls
    ''' placed on it appear only while that page is selected.
    ''' </summary>
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents T136 As System.Windows.Forms.TextBox
    Friend WithEvents T133 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents T135 As System.Windows.Forms.TextBox
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents T134 As System.Windows.Forms.TextBox
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents T137 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents T138 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label110 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes these fields Private, so they are shared by all parts of the
    ''' partial class but hidden outside it. Object fields such as bmp and gr are Nothing until
    ''' assigned.
    ''' </summary>
    Dim bmp As Bitmap, bmpsize As Single '定义位图；随着窗体拉伸而变化的尺寸
    Dim gr As Graphics '图形，画板
    Dim pb As Point '根据玩家的鼠标设置位图
    Dim po As PointF '转盘的起始角度（一开始，转盘和窗体是水平的）
    Dim Pzz As Image '转盘图片
    ''' <summary>
    ''' PzzSave is typed Bitmap while Pzz is the broader Image, so only PzzSave offers pixel methods
    ''' such as GetPixel without a cast.
    ''' </summary>
    Dim PzzSave As Bitmap '保存转盘原图片

    ''' <summary>
    ''' ZiTing is an Integer rather than a Boolean and reads 0 until code sets it.
    ''' </summary>
    Dim ZiTing As Integer '是否停止
    '//指针角度与网盘中心每一度的夹角
    Dim SJiaoDu As Double, JJiaoDu As Double, XJiaoDu As Double
    Dim QuanShu As Integer, ZhuanShu As Integer
    Dim DanCiJiaoDu As Double
    ''' <summary>
    ''' a() is declared without bounds, so it is Nothing until an array is assigned. Its Object
    ''' elements are late bound, and member calls on them are resolved at run time.
    ''' </summary>
    Dim JiangPinStr As String, a() As Object, aStr As String
    ''' <summary>
    ''' JiangXiangID is an Object, so a number stored in it is boxed. Comparing it with a value of
    ''' another type relies on run-time conversion.
    ''' </summary>
    Dim JiangXiangID As Object, JiangName As String, JiangJD As Double
    Dim JiangMusic As String, ChuJiangFangShi As String, GuanBi As Integer, GDMusic As String
    ''' <summary>
    ''' QiDongZhuangTai and NeiDingKaiGuan start at 0 and KuaiJieJianBoolean starts at False, so
    ''' every switch reads as off until code sets it.
    ''' </summary>
    Dim QiDongZhuangTai As Integer, NeiDingKaiGuan As Integer, KuaiJieJianBoolean As Boolean
    Dim LianXi As String
    ''' <summary>
    ''' A Const without an As clause takes the type of its literal, Integer here. Its value is fixed
    ''' at compile time and inlined at each use.
    ''' </summary>
    Const Int_SmallSize = 2560
    Const Int_SmallSize1 = 500
    ''' <summary>
    ''' The field has the same name as its type, so inside this class a bare SoundPlayer means this
    ''' field, and the type must stay written as System.Media.SoundPlayer. One player is made with
    ''' the form, and PlayFile stops it or plays a file on it.
    ''' </summary>
    Private SoundPlayer As New System.Media.SoundPlayer

End Class
