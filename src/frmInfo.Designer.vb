<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfo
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfo))
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSaveAndClose = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnOpenFolder = New System.Windows.Forms.Button()
        Me.chkPutFile = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbSayu = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbJoge = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbYohaku = New System.Windows.Forms.ComboBox()
        Me.chkNoAltKey = New System.Windows.Forms.CheckBox()
        Me.chkStopFunction = New System.Windows.Forms.CheckBox()
        Me.chkNoCtrlKey = New System.Windows.Forms.CheckBox()
        Me.chkPrintDlg = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblLink = New System.Windows.Forms.LinkLabel()
        Me.lblLicenseKey2 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(67, 13)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(114, 16)
        Me.lblTitle.TabIndex = 45
        Me.lblTitle.Text = "スナップシューター"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(67, 38)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 16)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "Version 25.1"
        '
        'btnSaveAndClose
        '
        Me.btnSaveAndClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSaveAndClose.Location = New System.Drawing.Point(363, 13)
        Me.btnSaveAndClose.Name = "btnSaveAndClose"
        Me.btnSaveAndClose.Size = New System.Drawing.Size(135, 32)
        Me.btnSaveAndClose.TabIndex = 1
        Me.btnSaveAndClose.Text = "閉じる"
        Me.btnSaveAndClose.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnOpenFolder)
        Me.Panel1.Controls.Add(Me.chkPutFile)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.cmbSayu)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cmbJoge)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cmbYohaku)
        Me.Panel1.Controls.Add(Me.chkNoAltKey)
        Me.Panel1.Controls.Add(Me.chkStopFunction)
        Me.Panel1.Controls.Add(Me.chkNoCtrlKey)
        Me.Panel1.Controls.Add(Me.chkPrintDlg)
        Me.Panel1.Location = New System.Drawing.Point(12, 123)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(486, 184)
        Me.Panel1.TabIndex = 2
        '
        'btnOpenFolder
        '
        Me.btnOpenFolder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOpenFolder.Location = New System.Drawing.Point(264, 139)
        Me.btnOpenFolder.Name = "btnOpenFolder"
        Me.btnOpenFolder.Size = New System.Drawing.Size(209, 32)
        Me.btnOpenFolder.TabIndex = 10
        Me.btnOpenFolder.Text = "画像ファイルの出力先を開く"
        Me.btnOpenFolder.UseVisualStyleBackColor = True
        '
        'chkPutFile
        '
        Me.chkPutFile.AutoSize = True
        Me.chkPutFile.Location = New System.Drawing.Point(11, 113)
        Me.chkPutFile.Name = "chkPutFile"
        Me.chkPutFile.Size = New System.Drawing.Size(353, 20)
        Me.chkPutFile.TabIndex = 5
        Me.chkPutFile.Text = "印刷せず画像ファイルとして「ピクチャ」フォルダへ出力"
        Me.chkPutFile.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(257, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(111, 16)
        Me.Label9.TabIndex = 88
        Me.Label9.Text = "印刷位置・左右"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSayu
        '
        Me.cmbSayu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSayu.FormattingEnabled = True
        Me.cmbSayu.Items.AddRange(New Object() {"-7mm", "-6mm", "-5mm", "-4mm", "-3mm", "-2mm", "-1mm", "±0mm", "+1mm", "+2mm", "+3mm", "+4mm", "+5mm", "+6mm", "+7mm"})
        Me.cmbSayu.Location = New System.Drawing.Point(375, 69)
        Me.cmbSayu.Name = "cmbSayu"
        Me.cmbSayu.Size = New System.Drawing.Size(98, 24)
        Me.cmbSayu.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(257, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 16)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "印刷位置・上下"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbJoge
        '
        Me.cmbJoge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJoge.FormattingEnabled = True
        Me.cmbJoge.Items.AddRange(New Object() {"-7mm", "-6mm", "-5mm", "-4mm", "-3mm", "-2mm", "-1mm", "±0mm", "+1mm", "+2mm", "+3mm", "+4mm", "+5mm", "+6mm", "+7mm"})
        Me.cmbJoge.Location = New System.Drawing.Point(375, 39)
        Me.cmbJoge.Name = "cmbJoge"
        Me.cmbJoge.Size = New System.Drawing.Size(98, 24)
        Me.cmbJoge.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(297, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 16)
        Me.Label3.TabIndex = 84
        Me.Label3.Text = "印刷余白"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbYohaku
        '
        Me.cmbYohaku.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYohaku.FormattingEnabled = True
        Me.cmbYohaku.Items.AddRange(New Object() {"3mm", "4mm", "5mm", "6mm", "7mm", "8mm", "9mm", "10mm", "11mm", "12mm"})
        Me.cmbYohaku.Location = New System.Drawing.Point(375, 9)
        Me.cmbYohaku.Name = "cmbYohaku"
        Me.cmbYohaku.Size = New System.Drawing.Size(98, 24)
        Me.cmbYohaku.TabIndex = 7
        '
        'chkNoAltKey
        '
        Me.chkNoAltKey.AutoSize = True
        Me.chkNoAltKey.Location = New System.Drawing.Point(11, 61)
        Me.chkNoAltKey.Name = "chkNoAltKey"
        Me.chkNoAltKey.Size = New System.Drawing.Size(220, 20)
        Me.chkNoAltKey.TabIndex = 3
        Me.chkNoAltKey.Text = "Altキーを押して画面全体印刷"
        Me.chkNoAltKey.UseVisualStyleBackColor = True
        '
        'chkStopFunction
        '
        Me.chkStopFunction.AutoSize = True
        Me.chkStopFunction.Location = New System.Drawing.Point(11, 87)
        Me.chkStopFunction.Name = "chkStopFunction"
        Me.chkStopFunction.Size = New System.Drawing.Size(200, 20)
        Me.chkStopFunction.TabIndex = 4
        Me.chkStopFunction.Text = "再起動されるまで機能停止"
        Me.chkStopFunction.UseVisualStyleBackColor = True
        '
        'chkNoCtrlKey
        '
        Me.chkNoCtrlKey.AutoSize = True
        Me.chkNoCtrlKey.Location = New System.Drawing.Point(11, 35)
        Me.chkNoCtrlKey.Name = "chkNoCtrlKey"
        Me.chkNoCtrlKey.Size = New System.Drawing.Size(176, 20)
        Me.chkNoCtrlKey.TabIndex = 2
        Me.chkNoCtrlKey.Text = "Ctrlキーを押さずに印刷"
        Me.chkNoCtrlKey.UseVisualStyleBackColor = True
        '
        'chkPrintDlg
        '
        Me.chkPrintDlg.AutoSize = True
        Me.chkPrintDlg.Location = New System.Drawing.Point(11, 9)
        Me.chkPrintDlg.Name = "chkPrintDlg"
        Me.chkPrintDlg.Size = New System.Drawing.Size(188, 20)
        Me.chkPrintDlg.TabIndex = 1
        Me.chkPrintDlg.Text = "印刷前にプリンターを選択"
        Me.chkPrintDlg.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.ip48x48
        Me.PictureBox1.Location = New System.Drawing.Point(12, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblLicenseKey2)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lblLink)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.lblTitle)
        Me.Panel2.Controls.Add(Me.btnSaveAndClose)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(513, 322)
        Me.Panel2.TabIndex = 79
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(227, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "開発元ウェブページ"
        '
        'lblLink
        '
        Me.lblLink.AutoSize = True
        Me.lblLink.Location = New System.Drawing.Point(361, 95)
        Me.lblLink.Name = "lblLink"
        Me.lblLink.Size = New System.Drawing.Size(139, 16)
        Me.lblLink.TabIndex = 79
        Me.lblLink.TabStop = True
        Me.lblLink.Text = "https://developer.example/"
        '
        'lblLicenseKey2
        '
        Me.lblLicenseKey2.AutoSize = True
        Me.lblLicenseKey2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLicenseKey2.Location = New System.Drawing.Point(12, 95)
        Me.lblLicenseKey2.Name = "lblLicenseKey2"
        Me.lblLicenseKey2.Size = New System.Drawing.Size(152, 16)
        Me.lblLicenseKey2.TabIndex = 81
        Me.lblLicenseKey2.Text = "ライセンスキーを削除"
        '
        'frmInfo
        '
        Me.AcceptButton = Me.btnSaveAndClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(513, 322)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "設定"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblTitle As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents btnSaveAndClose As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents chkNoCtrlKey As CheckBox
    Friend WithEvents chkPrintDlg As CheckBox
    Friend WithEvents Label9 As Label
    Friend WithEvents cmbSayu As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cmbJoge As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmbYohaku As ComboBox
    Friend WithEvents chkStopFunction As CheckBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents chkNoAltKey As CheckBox
    Friend WithEvents chkPutFile As CheckBox
    Friend WithEvents btnOpenFolder As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents lblLink As LinkLabel
    Friend WithEvents lblLicenseKey2 As Label
End Class
