' JV-Link の代替（スタンドイン）
' A stand-in for JRA-VAN's JV-Link ActiveX control (AxJVDTLabLib.AxJVLink), written from the
' program's callers. It talks to no JRA-VAN service and checks no
' service key: every record it hands out is read from files in a local data folder.
'
' Data folder: %JVLINK_DATA%, else the folder chosen in JVSetUIProperties (remembered in
' <ApplicationData>/JVLinkStandIn/datafolder.txt), else "jvdata" under the current directory.
'   <data>/<dataspec>/...<yyyyMMddHHmmss>.<ext>  JVOpen files: one JV-Data file each, the base name
'                                               ending with its 14-digit timestamp.
'   <data>/<dataspec>/<key>.txt                 JVRTOpen records (e.g. 0B31/, 0B12/, 0B16/).
'   <data>/events/<any name>                    lines "JVEvtPay <bstr>" / "JVEvtTimeChange <bstr>",
'                                               taken in name order once a second after JVWatchEvent,
'                                               then deleted. Names starting with "." or ending in
'                                               ".tmp" are left alone (write those, then rename).
' Records are Shift_JIS (code page 932) text lines; a missing CR or final line end is supplied,
' empty lines are skipped. Folder and file names are matched case-insensitively.

Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Namespace AxJVDTLabLib

    ''' <summary>
    ''' Serves JV-Link calls from local files. JVOpen or JVRTOpen picks the files and sets the open
    ''' state, then NextRecord hands their CR LF-ended records to JVRead and JVGets one file at a
    ''' time. A one-second timer started by JVWatchEvent turns event files into JVEvtPay and
    ''' JVEvtTimeChange. A second open before JVClose returns -202.
    ''' </summary>
    Public Class _IJVLinkEvents_JVEvtPayEvent
        Inherits EventArgs
        Public bstr As String
        Public Sub New(ByVal bstr As String)
            Me.bstr = bstr
        End Sub
    End Class

    Public Class _IJVLinkEvents_JVEvtTimeChangeEvent
        Inherits EventArgs
        Public bstr As String
        Public Sub New(ByVal bstr As String)
            Me.bstr = bstr
        End Sub
    End Class

    Public Delegate Sub _IJVLinkEvents_JVEvtPayEventHandler(ByVal sender As Object, ByVal e As _IJVLinkEvents_JVEvtPayEvent)
    Public Delegate Sub _IJVLinkEvents_JVEvtTimeChangeEventHandler(ByVal sender As Object, ByVal e As _IJVLinkEvents_JVEvtTimeChangeEvent)

    Public Class AxJVLink
        Inherits Control
        Implements ISupportInitialize

        Public Event JVEvtPay As _IJVLinkEvents_JVEvtPayEventHandler
        Public Event JVEvtTimeChange As _IJVLinkEvents_JVEvtTimeChangeEventHandler

        Private opened As Boolean
        Private realtime As Boolean              ' opened by JVRTOpen: one file, 0 at its end
        Private files As List(Of String)         ' JVOpen: matching files in timestamp order
        Private stamps As List(Of String)
        Private fileIdx As Integer
        Private records As List(Of Byte())       ' records of the current file; Nothing = none
        Private recIdx As Integer
        Private curName As String = ""
        Private curStamp As String = ""
        Private curSize As Integer
        Private WithEvents watchTimer As System.Windows.Forms.Timer
        Private watching As Boolean
        Private inTick As Boolean

        Public Sub New()
            ' Has no face at run time; it must not cover the controls of the panel it sits in.
            Visible = False
        End Sub

        ''' <summary>Kept for the designer; unused (Nothing is fine).</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property ParentHWnd As Integer

        Public ReadOnly Property m_CurrentFileTimeStamp As String
            Get
                Return curStamp
            End Get
        End Property

        Public ReadOnly Property m_CurrentReadFilesize As Integer
            Get
                Return curSize
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Returns 0 for any sid without checking it. The real JVInit validates the software ID and
        ''' returns a negative code when it cannot be used.
        ''' </summary>
        Public Function JVInit(ByVal sid As String) As Integer
            Return 0
        End Function

        ''' <summary>
        ''' The option argument is ignored, and downloadCount and lastFileTimestamp are never
        ''' assigned, so callers get back whatever they passed in. The real JVOpen sets both outputs
        ''' and changes what it fetches according to option.
        ''' </summary>
        Public Function JVOpen(ByVal dataspec As String, ByVal fromtime As String, ByVal [option] As Integer,
                               ByRef readCount As Integer, ByRef downloadCount As Integer,
                               ByRef lastFileTimestamp As String) As Integer
            If opened Then Return -202
            Dim dir As String = FindEntry(DataFolder(), dataspec, True)
            If dir Is Nothing Then Return -1
            Dim found As New List(Of KeyValuePair(Of String, String))   ' (stamp, path)
            For Each f As String In Directory.GetFiles(dir)
                Dim stamp As String = StampOf(f)
                If stamp Is Nothing Then Continue For
                If String.CompareOrdinal(stamp, fromtime) <= 0 Then Continue For
                found.Add(New KeyValuePair(Of String, String)(stamp, f))
            Next
            If found.Count = 0 Then Return -1
            found.Sort(Function(a, b)
                           Dim c As Integer = String.CompareOrdinal(a.Key, b.Key)
                           Return If(c <> 0, c, String.CompareOrdinal(a.Value, b.Value))
                       End Function)
            files = New List(Of String)
            stamps = New List(Of String)
            For Each kv As KeyValuePair(Of String, String) In found
                stamps.Add(kv.Key)
                files.Add(kv.Value)
            Next
            fileIdx = -1
            records = Nothing
            realtime = False
            opened = True
            readCount = files.Count
            Return 0
        End Function

        Public Function JVRTOpen(ByVal dataspec As String, ByVal key As String) As Integer
            If opened Then Return -202
            If String.IsNullOrEmpty(key) OrElse Not IsAlnum(key) Then Return -114
            Dim dir As String = FindEntry(DataFolder(), dataspec, True)
            If dir Is Nothing Then Return -1
            Dim f As String = FindEntry(dir, key & ".txt", False)
            If f Is Nothing Then Return -1
            Try
                LoadFile(f, File.GetLastWriteTime(f).ToString("yyyyMMddHHmmss", CultureInfo.InvariantCulture))
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                records = Nothing
                Return -1
            End Try
            If records.Count = 0 Then
                records = Nothing
                Return -1
            End If
            realtime = True
            opened = True
            Return 0
        End Function

        Public Function JVGets(ByRef buff As Byte(), ByVal size As Integer, ByRef fileName As String) As Integer
            Dim rec As Byte() = Nothing
            Dim r As Integer = NextRecord(rec, fileName)
            If r > 0 Then buff = DirectCast(rec.Clone(), Byte())
            Return r
        End Function

        Public Function JVRead(ByRef buff As String, ByRef size As Integer, ByRef fileName As String) As Integer
            Dim rec As Byte() = Nothing
            Dim r As Integer = NextRecord(rec, fileName)
            If r > 0 Then buff = ShiftJis.GetString(rec)
            Return r
        End Function

        Public Sub JVSkip()
            records = Nothing
        End Sub

        Public Function JVClose() As Integer
            opened = False
            realtime = False
            files = Nothing
            stamps = Nothing
            records = Nothing
            Return 0
        End Function

        Public Function JVWatchEvent() As Integer
            If watchTimer Is Nothing Then watchTimer = New System.Windows.Forms.Timer() With {.Interval = 1000}
            watching = True
            watchTimer.Start()
            Return 0
        End Function

        Public Function JVWatchEventClose() As Integer
            watching = False
            If watchTimer IsNot Nothing Then watchTimer.Stop()
            Return 0
        End Function

        ''' <summary>Asks for the data folder; 0 when OK, -100 when cancelled, -999 when it cannot be saved.</summary>
        Public Function JVSetUIProperties() As Integer
            Using dlg As New Form()
                dlg.Text = "JV-Link 代替 設定"
                dlg.FormBorderStyle = FormBorderStyle.FixedDialog
                dlg.MinimizeBox = False
                dlg.MaximizeBox = False
                dlg.ShowInTaskbar = False
                dlg.StartPosition = FormStartPosition.CenterParent
                dlg.ClientSize = New Size(470, 100)
                Dim lbl As New Label With {.Text = "データフォルダ:", .Location = New Point(10, 10), .AutoSize = True}
                Dim tb As New TextBox With {.Text = DataFolder(), .Location = New Point(10, 32), .Width = 370}
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(300, 66), .Width = 75}
                Dim cancel As New Button With {.Text = "キャンセル", .DialogResult = DialogResult.Cancel, .Location = New Point(385, 66), .Width = 75}
                dlg.Controls.AddRange(New Control() {lbl, tb, ok, cancel})
                dlg.AcceptButton = ok
                dlg.CancelButton = cancel
                Dim owner As Form = FindForm()
                Dim res As DialogResult = If(owner Is Nothing, dlg.ShowDialog(), dlg.ShowDialog(owner))
                If res <> DialogResult.OK Then Return -100
                Try
                    Dim path As String = tb.Text.Trim()
                    Directory.CreateDirectory(IO.Path.GetDirectoryName(SettingsFile))
                    If path = "" Then
                        File.Delete(SettingsFile)                 ' back to the default folder
                    Else
                        File.WriteAllText(SettingsFile, path, New UTF8Encoding(False))
                    End If
                Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                    Return -999
                End Try
            End Using
            Return 0
        End Function

        ' ---- reading ----

        ''' <summary>Next record: its length (&gt;0); -1 at the end of a file; 0 after the last one.</summary>
        Private Function NextRecord(ByRef rec As Byte(), ByRef fileName As String) As Integer
            If Not opened Then Return -203
            If realtime Then
                fileName = curName
                If recIdx >= records.Count Then Return 0
            ElseIf records Is Nothing Then
                If fileIdx < files.Count Then fileIdx += 1
                If fileIdx >= files.Count Then
                    fileName = ""
                    Return 0
                End If
                Try
                    LoadFile(files(fileIdx), stamps(fileIdx))
                Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                    records = Nothing
                    Return -402
                End Try
            End If
            fileName = curName
            If recIdx < records.Count Then
                rec = records(recIdx)
                recIdx += 1
                Return rec.Length
            End If
            records = Nothing                               ' the next call starts the next file
            Return -1
        End Function

        Private Sub LoadFile(ByVal path As String, ByVal stamp As String)
            Dim data As Byte() = File.ReadAllBytes(path)
            records = SplitRecords(data)
            recIdx = 0
            curName = IO.Path.GetFileName(path)
            curStamp = stamp
            curSize = data.Length
        End Sub

        ''' <summary>Cuts Shift_JIS bytes into lines, each ending in CR LF. (No Shift_JIS trail byte is LF.)</summary>
        Private Shared Function SplitRecords(ByVal data As Byte()) As List(Of Byte())
            Dim list As New List(Of Byte())
            Dim start As Integer = 0
            While start < data.Length
                Dim nl As Integer = Array.IndexOf(data, CByte(10), start)
                Dim stopAt As Integer = If(nl < 0, data.Length, nl)
                If stopAt > start AndAlso data(stopAt - 1) = 13 Then stopAt -= 1
                If stopAt > start Then
                    Dim rec(stopAt - start + 1) As Byte
                    Buffer.BlockCopy(data, start, rec, 0, stopAt - start)
                    rec(rec.Length - 2) = 13
                    rec(rec.Length - 1) = 10
                    list.Add(rec)
                End If
                start = If(nl < 0, data.Length, nl + 1)
            End While
            Return list
        End Function

        ' ---- events ----

        Private Sub watchTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles watchTimer.Tick
            If inTick OrElse Not watching Then Return         ' handlers may run DoEvents
            inTick = True
            Try
                Dim dir As String = FindEntry(DataFolder(), "events", True)
                If dir Is Nothing Then Return
                Dim names As String() = Directory.GetFiles(dir)
                Array.Sort(names, StringComparer.Ordinal)
                For Each f As String In names
                    Dim nm As String = Path.GetFileName(f)
                    If nm.StartsWith(".", StringComparison.Ordinal) OrElse nm.EndsWith(".tmp", StringComparison.OrdinalIgnoreCase) Then Continue For
                    Dim lines As String()
                    Try
                        lines = File.ReadAllLines(f, ShiftJis)
                        File.Delete(f)                         ' before raising: no file is taken twice
                    Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                        Continue For                           ' try again on the next tick
                    End Try
                    For Each raw As String In lines
                        If Not watching Then Return
                        Dim line As String = raw.Trim()
                        Dim sp As Integer = line.IndexOfAny(New Char() {" "c, ControlChars.Tab})
                        If sp <= 0 Then Continue For
                        Dim kind As String = line.Substring(0, sp)
                        Dim bstr As String = line.Substring(sp + 1).Trim()
                        If String.Equals(kind, "JVEvtPay", StringComparison.OrdinalIgnoreCase) Then
                            RaiseEvent JVEvtPay(Me, New _IJVLinkEvents_JVEvtPayEvent(bstr))
                        ElseIf String.Equals(kind, "JVEvtTimeChange", StringComparison.OrdinalIgnoreCase) Then
                            RaiseEvent JVEvtTimeChange(Me, New _IJVLinkEvents_JVEvtTimeChangeEvent(bstr))
                        End If
                    Next
                Next
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                ' the events folder went away or cannot be listed: try again on the next tick
            Finally
                inTick = False
            End Try
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso watchTimer IsNot Nothing Then
                watchTimer.Stop()
                watchTimer.Dispose()
                watchTimer = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub

        ' ---- helpers ----

        Private Shared ReadOnly Property ShiftJis As Encoding
            Get
                Return Encoding.GetEncoding(932)
            End Get
        End Property

        Private Shared ReadOnly Property SettingsFile As String
            Get
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "JVLinkStandIn", "datafolder.txt")
            End Get
        End Property

        Private Shared Function DataFolder() As String
            Dim env As String = Environment.GetEnvironmentVariable("JVLINK_DATA")
            If Not String.IsNullOrEmpty(env) Then Return env
            Try
                If File.Exists(SettingsFile) Then
                    Dim saved As String = File.ReadAllText(SettingsFile, Encoding.UTF8).Trim()
                    If saved <> "" Then Return saved
                End If
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            End Try
            Return Path.Combine(Environment.CurrentDirectory, "jvdata")
        End Function

        ''' <summary>The entry named name in parent (exact name first, then ignoring case), or Nothing.</summary>
        Private Shared Function FindEntry(ByVal parent As String, ByVal name As String, ByVal isDir As Boolean) As String
            If Not Directory.Exists(parent) Then Return Nothing
            Dim exact As String = Path.Combine(parent, name)
            If If(isDir, Directory.Exists(exact), File.Exists(exact)) Then Return exact
            For Each p As String In If(isDir, Directory.GetDirectories(parent), Directory.GetFiles(parent))
                If String.Equals(Path.GetFileName(p), name, StringComparison.OrdinalIgnoreCase) Then Return p
            Next
            Return Nothing
        End Function

        ''' <summary>The 14-digit timestamp ending the file's base name, or Nothing.</summary>
        Private Shared Function StampOf(ByVal path As String) As String
            Dim b As String = IO.Path.GetFileNameWithoutExtension(path)
            If b.Length < 14 Then Return Nothing
            Dim s As String = b.Substring(b.Length - 14)
            Return If(IsDigits(s), s, Nothing)
        End Function

        Private Shared Function IsDigits(ByVal s As String) As Boolean
            For Each c As Char In s
                If c < "0"c OrElse c > "9"c Then Return False
            Next
            Return s.Length > 0
        End Function

        Private Shared Function IsAlnum(ByVal s As String) As Boolean
            For Each c As Char In s
                If Not ((c >= "0"c AndAlso c <= "9"c) OrElse (c >= "A"c AndAlso c <= "Z"c) OrElse (c >= "a"c AndAlso c <= "z"c)) Then Return False
            Next
            Return True
        End Function

    End Class

End Namespace
