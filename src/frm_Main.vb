' Declares the main form's controls and class-level state: WinForms controls, FarPoint Spread
' grids, a JV-Link ActiveX control, a timer, progress bars and buttons. It also holds one buffer
' per odds record type, a race-detail array and public flags. Two Win32 imports give INI-file
' reading and the active window handle. The constructor must run InitializeComponent before any
' control field is used, and Dispose frees the components container before the base form cleans
' up.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports AxJVDTLabLib
Imports System.Runtime.InteropServices
Imports ADODB
Imports JRAKJGET.JVLink_Stluct
Imports JRAKJGET.JVLink_Const
Imports FarPoint.Win.Spread.Model
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields stay Nothing until InitializeComponent assigns them, and each assignment
    ''' connects any handler declared with a Handles clause for that control.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl_Link As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSettingJVLink As System.Windows.Forms.Button
    ''' <summary>
    ''' Each FpSpread grid is paired with a SheetView field holding its sheet, so cell access goes
    ''' through the sheet field, not the spread control.
    ''' </summary>
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbl_Date As System.Windows.Forms.Label
    Friend WithEvents ButtonLog As System.Windows.Forms.Button
    Friend WithEvents FpSpread2 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FpSpread2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbl_Time As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents lbl_Path As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    ''' <summary>
    ''' A WinForms Timer raises Tick on the UI thread, so its handlers can touch controls directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_RealMsg As System.Windows.Forms.TextBox
    Friend WithEvents barFileCount As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_Cnt As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents cmb_Group As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents btn_Ipat As System.Windows.Forms.Button
    Friend WithEvents cmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents btnStopJVData As System.Windows.Forms.Button
    Friend WithEvents barReadSize As System.Windows.Forms.ProgressBar
    Friend WithEvents Spr_Kaisai As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Spr_Kaisai_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbl_Msg As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' ActiveX wrapper from AxJVDTLabLib; like other Ax controls it needs its host form's handle
    ''' created before its methods are called.
    ''' </summary>
    Friend WithEvents AxJVLink1 As AxJVDTLabLib.AxJVLink
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents lbl_Next As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents cmb_CloseTime As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chk_Ipat As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_IPATGOPATH As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button

    ''' <summary>
    ''' One buffer per odds record type, matching the types imported from JVLink_Stluct; they hold
    ''' default values until assigned.
    ''' </summary>
    Private mBuf As JV_O1_ODDS_TANFUKUWAKU    '単複枠オッズ
    Private uBuf As JV_O2_ODDS_UMAREN         '馬連オッズ
    Private wBuf As JV_O3_ODDS_WIDE           'ワイドオッズ
    Private zBuf As JV_O4_ODDS_UMATAN         '馬単オッズ
    Private xBuf As JV_O5_ODDS_SANREN         '三連複オッズ
    Private yBuf As JV_O6_ODDS_SANRENTAN      '三連単オッズ

    ''' <summary>
    ''' ANSI INI reader; VBByRefStr lets the API write into lpReturnedString, which must already
    ''' hold at least nSize characters, and the result is the count of characters copied, without
    ''' the terminating null.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("kernel32", EntryPoint:="GetPrivateProfileStringA", _
    ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    SetLastError:=True)> Shared Function GetPrivateProfileString( _
    <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> ByRef lpApplicationName As String, _
    <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> ByRef lpKeyName As String, _
    ByVal lpDefault As String, _
    <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> ByRef lpReturnedString As String, _
    ByVal nSize As Integer, _
    <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> ByRef lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' Returns the active window attached to the calling thread's message queue, as a 32-bit
    ''' Integer instead of IntPtr.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("USER32", EntryPoint:="GetActiveWindow", _
    ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    SetLastError:=True)> _
    Private Shared Function GetActiveWindow() As Integer
    End Function

    ''' <summary>
    ''' Declared without bounds, so it is Nothing until a ReDim gives it a size.
    ''' </summary>
    Dim structRA() As JV_RA_RACE '●●●レース詳細構造体（１開催の場合、１２レース分が配列で確保される）●●●

    ''' <summary>
    ''' VB bounds are inclusive, so this is a 3 by 12 array: first index 0 to 2, second 0 to 11, 36
    ''' strings in all, each Nothing at start.
    ''' </summary>
    Dim index(2, 11) As String
    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Dim bCancelFlag As Boolean

    Dim strCurPath As String
    Dim strFromTime As String  '現在のレコードの時刻
    Dim strErrMsg As String    'エラーメッセージ格納用

    Public gintActRow As Integer
    Public gintRow As Integer
    Public gboPay As Boolean

    'IPATGO関係のグローバル変数
    Public gintIPATGONO As Integer = 0   '処理済IPATGO番号
    ''' <summary>
    ''' Both start False.
    ''' </summary>
    Public gboStart As Boolean = False
    Public gboIPATGO As Boolean = False

    '券種チェック
    Public gboTanOz As Boolean = False
    ''' <summary>
    ''' All ticket-type flags start False.
    ''' </summary>
    Public gboUMAOz As Boolean = False
    Public gboUTAnOz As Boolean = False
    Public gboWideOz As Boolean = False
    Public gbo3RFOz As Boolean = False
    Public gbo3RTOz As Boolean = False

    ''' <summary>
    ''' InitializeComponent builds the controls; calling it first keeps the WithEvents fields from
    ''' being Nothing when later code runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form は dispose をオーバーライドしてコンポーネントのリストをクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs even if disposing the container
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; components is Nothing if the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base form release its handle and child controls
            ' along the same path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
