''' <summary>
''' Startup settings form that gates the program behind an activation check and collects the
''' database, code table and IPATGO paths and credentials. Load reads the saved activation flag to
''' choose a locked or unlocked layout; the Button4 handler clears that flag. The Button1 to Button3
''' browse handlers fill the path text boxes, which the Button6 handler then validates and writes to
''' My.Settings and to the HKEY_CURRENT_USER\JraJvGetString registry key before hiding the form.
''' Closing by the title bar is refused, so leaving the program goes through the Button7 or Button4
''' handlers, which call Application.Exit.
''' </summary>
Public Class frm_ini

    Private Sub frm_ini_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Only a user close is cancelled; Application.Exit reports ApplicationExitCall, so the
        ' Button7 and Button4 exits are not blocked here.
        Select Case e.CloseReason
            Case CloseReason.UserClosing
                MessageBox.Show("このボタンでメニューを終了することは出来ません。")
                e.Cancel = True
        End Select
    End Sub
    Private Sub ini_frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.lbl_Version.Text = "Version : " & Application.ProductVersion.ToString
        ' While the saved lock flag is True, the settings group and connect button stay disabled
        ' until Button4 accepts the code.
        If My.Settings.JraGet_activationlock Then
            Me.GroupBox2.Enabled = False
            Me.Button6.Enabled = False
        Else
            Me.txt_ActivationLock.Visible = False
            Me.Button4.Enabled = False
            Me.Button4.Text = "認証済"
            Me.GroupBox2.Enabled = True
            Me.Button6.Enabled = True
            ' Assigning Checked raises chk_IPATGO_CheckedChanged when the value changes, which
            ' already shows the IPATGO controls; the If below sets them again for the case where
            ' it was already checked.
            Me.chk_IPATGO.Checked = True
            If Me.chk_IPATGO.Checked Then
                Me.Button3.Visible = True
                Me.Label5.Visible = True
                Me.txt_IPATGOPATH.Visible = True
                Me.GroupBox1.Visible = True
            End If
            ' Log folders are rebuilt from the startup folder on every unlocked load, e.g. C:\App
            ' gives C:\App\LOG and C:\App\ERRLOG, and saved so Button6 checks the current
            ' location.
            Me.lbl_LogPath.Text = Application.StartupPath & "\LOG"
            Me.lbl_ErrLogPath.Text = Application.StartupPath & "\ERRLOG"
            My.Settings.JraGetLog_Path = Me.lbl_LogPath.Text
            My.Settings.JraGetErrLog_Path = Me.lbl_ErrLogPath.Text
            My.Settings.Save()
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        'ログDir存在チェック
        If Not System.IO.Directory.Exists(My.Settings.JraGetLog_Path) Then
            MessageBox.Show(My.Settings.JraGetLog_Path & "'は存在しません。")
            Exit Sub
        End If
        ' The connect flow needs an existing log folder before it starts logging, so a missing
        ' folder stops it here with nothing saved.
        ML.ML.pfnc_AppStartLog()


        Dim strWork As String
        Dim DBConnectResult As Boolean
        Dim msglog As String

        ' ConnectDB takes no arguments; the chosen database path is placed in strConnectString
        ' just before it runs.
        strConnectString = " Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" & Me.txt_DbPath.Text
        DBConnectResult = ConnectDB()

        If DBConnectResult = False Then
            MessageBox.Show("データベースの場所指定が間違っています。")
        Else
            ' The DB path, code table path and IPATGO path are persisted as soon as the connection
            ' works, before the code table and ipatgo.exe checks, so an early Exit Sub below still
            ' leaves these values stored.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\JraJvGetString", "DbPath", Me.txt_DbPath.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\JraJvGetString", "CodeTable", Me.txt_CodeTable.Text)
            My.Settings.DataDb_Path = Me.txt_DbPath.Text
            My.Settings.CodeTable_Path = Me.txt_CodeTable.Text
            '▼▼▼READ_COMセバーチャン機能のため
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_PATH", Me.txt_IPATGOPATH.Text)
            '▲▲▲

            My.Settings.Save()


            MessageBox.Show("データベース接続されました。")


            ' The code table file is checked only after the connection and save succeed; if it is
            ' missing the form stays open and the credentials below are not written.
            strWork = My.Settings.CodeTable_Path                            'codetableの読み込みチェック

            ' ファイルが存在するかをはっきりさせる
            If System.IO.File.Exists(strWork) = False Then
                '存在しない場合
                MessageBox.Show("'" & strWork & "'は存在しません。")
                Exit Sub
            Else
                '存在する場合
            End If

            ' The IPATGO folder is checked only when the checkbox is on. The text is joined
            ' directly to ipatgo.exe, so it must end with a separator, as Button3 leaves it.
            If Me.chk_IPATGO.Checked Then
                strWork = Me.txt_IPATGOPATH.Text                    'ipatgoの読み込みチェック
                ' ファイルが存在するかをはっきりさせる
                If System.IO.File.Exists(strWork & "ipatgo.exe") = False Then
                    '存在しない場合
                    MessageBox.Show("'" & strWork & "ipatgo.exe'は存在しません。")
                    Exit Sub
                Else
                    '存在する場合
                    My.Settings.IPATGO_PATH = Me.txt_IPATGOPATH.Text
                    Me.lbl_LogPath.Text = Nothing
                End If
            End If

            'レジストリ登録
            msglog = "JraGetLog_Path" & My.Settings.JraGetLog_Path
            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, msglog, Nothing)

            ' These credential values are written only after every check has passed, and the form
            ' is hidden only in that case.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_NETID", Me.txt_INET.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_KBANGO", Me.txt_KBANGO.Text)
            ' The password and PARS values pass through fnc_Protect before storage, unlike the net
            ' ID and K number stored as typed.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_PassNo", fnc_Protect(Me.txt_PassNo.Text))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_PARS", fnc_Protect(Me.txt_PARS.Text))

            Me.Hide()
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim Result As Object
        ' Button2 is the default, so pressing Enter answers No and keeps the program running.
        Result = MessageBox.Show("終了します。よろしいですか?", _
        "確認", _
        MessageBoxButtons.YesNo, _
        MessageBoxIcon.Information, _
        MessageBoxDefaultButton.Button2, _
        MessageBoxOptions.DefaultDesktopOnly)

        If Result = DialogResult.Yes Then
            ' Application.Exit closes the forms with ApplicationExitCall, which FormClosing lets
            ' through; End then ends the process.
            Application.Exit()
            End
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '1:DbPath　設定
        'OpenFileDialogクラスのインスタンスを作成
        Dim ofd As New OpenFileDialog()

        '[ファイル名]に最初から表示される文字列を指定する
        ofd.FileName = ""

        '[初期表示するフォルダ]を指定する
        ofd.InitialDirectory = "C:\"

        'フィルタの設定
        ofd.Filter = "accdbファイル(*.accdb;*.accdb)|*.accdbl;*.accdb|すべてのファイル(*.*)|*.*"

        '[ファイルの種類]で最初に選択される選択されるものの番号を指定
        ofd.FilterIndex = 1

        'タイトルの設定
        ofd.Title = "データベースのファイルを選択してください"

        'ダイアログボックスを閉じる前に、現在のフォルダを復元する
        ofd.RestoreDirectory = True

        '存在しないフォルダが指定されたとき、表示する
        ofd.CheckPathExists = True

        '[閉じる]ボタンがクリックされたら
        If ofd.ShowDialog() = DialogResult.OK Then
            Me.txt_DbPath.Text = ofd.FileName
        End If


    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '2:CodeTable パス設定
        'OpenFileDialogクラスのインスタンスを作成
        Dim ofd As New OpenFileDialog()

        '[ファイル名]に最初から表示される文字列を指定する
        ofd.FileName = ""

        '[初期表示するフォルダ]を実行中の場所に設定

        Dim AsmParentDir As String
        Dim DirName As String

        ' プライマリ アセンブリの場所を取得
        AsmParentDir = System.Reflection.Assembly. _
            GetExecutingAssembly().Location

        ' 末尾のファイル名を除去
        DirName = System.IO.Path.GetDirectoryName(AsmParentDir)

        ' The folder is taken from the executing assembly's path with its file name stripped, e.g.
        ' C:\App\prog.exe gives C:\App.
        ofd.InitialDirectory = DirName

        'フィルタの設定
        ofd.Filter = "accdbファイル(*.csv;*.csv)|*.csvl;*.csv|すべてのファイル(*.*)|*.*"

        '[ファイルの種類]で最初に選択される選択されるものの番号を指定
        ofd.FilterIndex = 1

        'タイトルの設定
        ofd.Title = "データベースのファイルを選択してください"

        'ダイアログボックスを閉じる前に、現在のフォルダを復元する
        ofd.RestoreDirectory = True

        '存在しないフォルダが指定されたとき、表示する
        ofd.CheckPathExists = True

        '[閉じる]ボタンがクリックされたら
        If ofd.ShowDialog() = DialogResult.OK Then
            Me.txt_CodeTable.Text = ofd.FileName
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '3:IPATGO パス設定
        'OpenFileDialogクラスのインスタンスを作成
        Dim ofd As New OpenFileDialog()

        '[ファイル名]に最初から表示される文字列を指定する
        ofd.FileName = ""

        '[初期表示するフォルダ]を実行中の場所に設定

        Dim AsmParentDir As String
        Dim DirName As String

        ' プライマリ アセンブリの場所を取得
        AsmParentDir = System.Reflection.Assembly. _
            GetExecutingAssembly().Location

        ' 末尾のファイル名を除去
        DirName = System.IO.Path.GetDirectoryName(AsmParentDir)

        ofd.InitialDirectory = DirName

        'フィルタの設定
        ofd.Filter = "exeファイル(*.ex;*.exe)|*.exel;*.exe|すべてのファイル(*.*)|*.*"

        '[ファイルの種類]で最初に選択される選択されるものの番号を指定
        ofd.FilterIndex = 1

        'タイトルの設定
        ofd.Title = "データベースのファイルを選択してください"

        'ダイアログボックスを閉じる前に、現在のフォルダを復元する
        ofd.RestoreDirectory = True

        '存在しないフォルダが指定されたとき、表示する
        ofd.CheckPathExists = True

        '[閉じる]ボタンがクリックされたら
        If ofd.ShowDialog() = DialogResult.OK Then
            ' The file name is removed to keep the folder, e.g. C:\IPAT\ipatgo.exe becomes
            ' C:\IPAT\, the trailing backslash Button6 relies on when it appends ipatgo.exe.
            Me.txt_IPATGOPATH.Text = Replace(ofd.FileName, "ipatgo.exe", "")
        End If

    End Sub

    ''' <summary>
    ''' Turning the checkbox off hides the IPATGO path and credential controls, and Button6 then
    ''' skips the ipatgo.exe check.
    ''' </summary>
    Private Sub chk_IPATGO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_IPATGO.CheckedChanged
        If Me.chk_IPATGO.Checked Then
            Me.Button3.Visible = True
            Me.Label5.Visible = True
            Me.txt_IPATGOPATH.Visible = True
            Me.GroupBox1.Visible = True

        Else
            Me.Button3.Visible = False
            Me.Label5.Visible = False
            Me.txt_IPATGOPATH.Visible = False
            Me.GroupBox1.Visible = False
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'アクティベーション
        If Me.txt_ActivationLock.Text = "ACTIVATION-CODE-PLACEHOLDER" Then
            ' On a matching code the lock flag is saved as False before the program exits, so the
            ' next Load takes the unlocked branch.
            Me.Button4.Enabled = False
            Me.GroupBox2.Enabled = True
            My.Settings.JraGet_activationlock = False
            My.Settings.Save()
            Me.txt_ActivationLock.Visible = False
            Me.Button4.Text = "認証済"
            ' The app exits right after unlocking, so the unlocked layout from Load shows only on
            ' the next start.
            Application.Exit()
        Else
            MessageBox.Show("認証番号が違います。")
        End If

    End Sub
End Class
