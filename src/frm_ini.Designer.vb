<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ini
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ini))
        Me.txt_DbPath = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.txt_CodeTable = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lbl_LogPath = New System.Windows.Forms.Label
        Me.lbl_ErrLogPath = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.txt_IPATGOPATH = New System.Windows.Forms.TextBox
        Me.chk_IPATGO = New System.Windows.Forms.CheckBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.txt_ActivationLock = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lbl_Version = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_PARS = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_PassNo = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txt_KBANGO = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txt_INET = New System.Windows.Forms.TextBox
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_DbPath
        '
        Me.txt_DbPath.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_DbPath.Location = New System.Drawing.Point(12, 43)
        Me.txt_DbPath.Name = "txt_DbPath"
        Me.txt_DbPath.Size = New System.Drawing.Size(594, 22)
        Me.txt_DbPath.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(121, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(229, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Data.accdbの場所を指定して設定してください。"
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button7.Location = New System.Drawing.Point(485, 475)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(119, 42)
        Me.Button7.TabIndex = 9
        Me.Button7.Text = "終　　了"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button6.Enabled = False
        Me.Button6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button6.Location = New System.Drawing.Point(306, 475)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(132, 42)
        Me.Button6.TabIndex = 8
        Me.Button6.Text = "設　定"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(14, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 24)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "参　照"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(15, 86)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 24)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "参　照"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txt_CodeTable
        '
        Me.txt_CodeTable.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_CodeTable.Location = New System.Drawing.Point(13, 116)
        Me.txt_CodeTable.Name = "txt_CodeTable"
        Me.txt_CodeTable.Size = New System.Drawing.Size(594, 22)
        Me.txt_CodeTable.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(121, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(247, 12)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "CodeTable.csvの場所を指定して設定してください。"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 12)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "LogPath"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 182)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 12)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "ErrLogPath"
        '
        'lbl_LogPath
        '
        Me.lbl_LogPath.AutoSize = True
        Me.lbl_LogPath.Location = New System.Drawing.Point(112, 154)
        Me.lbl_LogPath.Name = "lbl_LogPath"
        Me.lbl_LogPath.Size = New System.Drawing.Size(62, 12)
        Me.lbl_LogPath.TabIndex = 16
        Me.lbl_LogPath.Text = "lbl_LogPath"
        '
        'lbl_ErrLogPath
        '
        Me.lbl_ErrLogPath.AutoSize = True
        Me.lbl_ErrLogPath.Location = New System.Drawing.Point(112, 182)
        Me.lbl_ErrLogPath.Name = "lbl_ErrLogPath"
        Me.lbl_ErrLogPath.Size = New System.Drawing.Size(77, 12)
        Me.lbl_ErrLogPath.TabIndex = 17
        Me.lbl_ErrLogPath.Text = "lbl_ErrLogPath"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(109, 230)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(234, 12)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "IPATGO.exeの場所を指定して設定してください。"
        Me.Label5.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(22, 224)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 24)
        Me.Button3.TabIndex = 19
        Me.Button3.Text = "参　照"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'txt_IPATGOPATH
        '
        Me.txt_IPATGOPATH.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_IPATGOPATH.Location = New System.Drawing.Point(12, 254)
        Me.txt_IPATGOPATH.Name = "txt_IPATGOPATH"
        Me.txt_IPATGOPATH.Size = New System.Drawing.Size(594, 22)
        Me.txt_IPATGOPATH.TabIndex = 18
        Me.txt_IPATGOPATH.Visible = False
        '
        'chk_IPATGO
        '
        Me.chk_IPATGO.AutoSize = True
        Me.chk_IPATGO.Location = New System.Drawing.Point(21, 202)
        Me.chk_IPATGO.Name = "chk_IPATGO"
        Me.chk_IPATGO.Size = New System.Drawing.Size(65, 16)
        Me.chk_IPATGO.TabIndex = 59
        Me.chk_IPATGO.Text = "IPATGO"
        Me.chk_IPATGO.UseVisualStyleBackColor = True
        Me.chk_IPATGO.Visible = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button4.Location = New System.Drawing.Point(306, 17)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(84, 24)
        Me.Button4.TabIndex = 60
        Me.Button4.Text = "認証"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'txt_ActivationLock
        '
        Me.txt_ActivationLock.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ActivationLock.Location = New System.Drawing.Point(13, 17)
        Me.txt_ActivationLock.Name = "txt_ActivationLock"
        Me.txt_ActivationLock.Size = New System.Drawing.Size(280, 22)
        Me.txt_ActivationLock.TabIndex = 61
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.txt_DbPath)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.chk_IPATGO)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.txt_CodeTable)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txt_IPATGOPATH)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.lbl_ErrLogPath)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.lbl_LogPath)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 45)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(595, 409)
        Me.GroupBox2.TabIndex = 62
        Me.GroupBox2.TabStop = False
        '
        'lbl_Version
        '
        Me.lbl_Version.AutoSize = True
        Me.lbl_Version.Location = New System.Drawing.Point(11, 485)
        Me.lbl_Version.Name = "lbl_Version"
        Me.lbl_Version.Size = New System.Drawing.Size(44, 12)
        Me.lbl_Version.TabIndex = 63
        Me.lbl_Version.Text = "Label10"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Black
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txt_PARS)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txt_PassNo)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txt_KBANGO)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txt_INET)
        Me.GroupBox1.Location = New System.Drawing.Point(34, 282)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(459, 106)
        Me.GroupBox1.TabIndex = 60
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Black
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(240, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 15)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "P-ARS番号"
        '
        'txt_PARS
        '
        Me.txt_PARS.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_PARS.Location = New System.Drawing.Point(328, 55)
        Me.txt_PARS.Name = "txt_PARS"
        Me.txt_PARS.Size = New System.Drawing.Size(111, 22)
        Me.txt_PARS.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Black
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(240, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 15)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "暗証番号"
        '
        'txt_PassNo
        '
        Me.txt_PassNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_PassNo.Location = New System.Drawing.Point(328, 27)
        Me.txt_PassNo.Name = "txt_PassNo"
        Me.txt_PassNo.Size = New System.Drawing.Size(111, 22)
        Me.txt_PassNo.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Black
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(18, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 15)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "加入者番号"
        '
        'txt_KBANGO
        '
        Me.txt_KBANGO.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_KBANGO.Location = New System.Drawing.Point(106, 58)
        Me.txt_KBANGO.Name = "txt_KBANGO"
        Me.txt_KBANGO.Size = New System.Drawing.Size(111, 22)
        Me.txt_KBANGO.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Black
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(18, 34)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 15)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "INET-ID"
        '
        'txt_INET
        '
        Me.txt_INET.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_INET.Location = New System.Drawing.Point(106, 30)
        Me.txt_INET.Name = "txt_INET"
        Me.txt_INET.Size = New System.Drawing.Size(111, 22)
        Me.txt_INET.TabIndex = 0
        '
        'frm_ini
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(616, 533)
        Me.Controls.Add(Me.lbl_Version)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txt_ActivationLock)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_ini"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_DbPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txt_CodeTable As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbl_LogPath As System.Windows.Forms.Label
    Friend WithEvents lbl_ErrLogPath As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txt_IPATGOPATH As System.Windows.Forms.TextBox
    Friend WithEvents chk_IPATGO As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents txt_ActivationLock As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Version As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_PARS As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_PassNo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_KBANGO As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_INET As System.Windows.Forms.TextBox
End Class
