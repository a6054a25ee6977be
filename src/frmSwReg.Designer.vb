<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSwReg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSwReg))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblKey = New System.Windows.Forms.Label()
        Me.txtKey5 = New System.Windows.Forms.TextBox()
        Me.txtKey4 = New System.Windows.Forms.TextBox()
        Me.txtKey3 = New System.Windows.Forms.TextBox()
        Me.txtKey2 = New System.Windows.Forms.TextBox()
        Me.txtKey1 = New System.Windows.Forms.TextBox()
        Me.btnLicense = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.picSupport = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSupport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(68, 21)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(115, 16)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = "スナップシューター"
        '
        'lblKey
        '
        Me.lblKey.AutoSize = True
        Me.lblKey.Location = New System.Drawing.Point(68, 48)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(202, 16)
        Me.lblKey.TabIndex = 42
        Me.lblKey.Text = "ライセンスキー（ライセンス番号）"
        Me.lblKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKey5
        '
        Me.txtKey5.BackColor = System.Drawing.Color.LightBlue
        Me.txtKey5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKey5.Location = New System.Drawing.Point(343, 84)
        Me.txtKey5.Margin = New System.Windows.Forms.Padding(4)
        Me.txtKey5.MaxLength = 4
        Me.txtKey5.Name = "txtKey5"
        Me.txtKey5.ShortcutsEnabled = False
        Me.txtKey5.Size = New System.Drawing.Size(75, 23)
        Me.txtKey5.TabIndex = 4
        Me.txtKey5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtKey4
        '
        Me.txtKey4.BackColor = System.Drawing.Color.LightBlue
        Me.txtKey4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKey4.Location = New System.Drawing.Point(261, 84)
        Me.txtKey4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtKey4.MaxLength = 4
        Me.txtKey4.Name = "txtKey4"
        Me.txtKey4.ShortcutsEnabled = False
        Me.txtKey4.Size = New System.Drawing.Size(74, 23)
        Me.txtKey4.TabIndex = 3
        Me.txtKey4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtKey3
        '
        Me.txtKey3.BackColor = System.Drawing.Color.LightBlue
        Me.txtKey3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKey3.Location = New System.Drawing.Point(178, 84)
        Me.txtKey3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtKey3.MaxLength = 4
        Me.txtKey3.Name = "txtKey3"
        Me.txtKey3.ShortcutsEnabled = False
        Me.txtKey3.Size = New System.Drawing.Size(75, 23)
        Me.txtKey3.TabIndex = 2
        Me.txtKey3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtKey2
        '
        Me.txtKey2.BackColor = System.Drawing.Color.LightBlue
        Me.txtKey2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKey2.Location = New System.Drawing.Point(95, 84)
        Me.txtKey2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtKey2.MaxLength = 4
        Me.txtKey2.Name = "txtKey2"
        Me.txtKey2.ShortcutsEnabled = False
        Me.txtKey2.Size = New System.Drawing.Size(75, 23)
        Me.txtKey2.TabIndex = 1
        Me.txtKey2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtKey1
        '
        Me.txtKey1.BackColor = System.Drawing.Color.LightBlue
        Me.txtKey1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKey1.Location = New System.Drawing.Point(12, 84)
        Me.txtKey1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtKey1.MaxLength = 4
        Me.txtKey1.Name = "txtKey1"
        Me.txtKey1.ShortcutsEnabled = False
        Me.txtKey1.Size = New System.Drawing.Size(75, 23)
        Me.txtKey1.TabIndex = 0
        Me.txtKey1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnLicense
        '
        Me.btnLicense.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLicense.Location = New System.Drawing.Point(459, 10)
        Me.btnLicense.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnLicense.Name = "btnLicense"
        Me.btnLicense.Size = New System.Drawing.Size(174, 31)
        Me.btnLicense.TabIndex = 6
        Me.btnLicense.Text = "ライセンス登録の手順"
        Me.btnLicense.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOk.Location = New System.Drawing.Point(459, 45)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(174, 31)
        Me.btnOk.TabIndex = 5
        Me.btnOk.Text = "登録"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(446, 16)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "ライセンスキーが登録されますと、このウィンドウは表示されなくなります。"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCancel
        '
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.Location = New System.Drawing.Point(459, 80)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(174, 31)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "今は登録しない"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.ip48x48
        Me.PictureBox1.Location = New System.Drawing.Point(14, 20)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.picSupport)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.btnOk)
        Me.Panel1.Controls.Add(Me.txtKey5)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtKey4)
        Me.Panel1.Controls.Add(Me.txtKey3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtKey2)
        Me.Panel1.Controls.Add(Me.txtKey1)
        Me.Panel1.Controls.Add(Me.lblKey)
        Me.Panel1.Controls.Add(Me.btnLicense)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(646, 191)
        Me.Panel1.TabIndex = 66
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(11, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(550, 16)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "継続してご利用される場合には、ライセンスキーを入力し、「登録」をクリックしてください。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picSupport
        '
        Me.picSupport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSupport.Image = My.Resources.Resources.manual
        Me.picSupport.Location = New System.Drawing.Point(597, 146)
        Me.picSupport.Name = "picSupport"
        Me.picSupport.Size = New System.Drawing.Size(36, 36)
        Me.picSupport.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSupport.TabIndex = 69
        Me.picSupport.TabStop = False
        '
        'frmSwReg
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(646, 191)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSwReg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ライセンス登録"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSupport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents txtKey5 As System.Windows.Forms.TextBox
    Friend WithEvents txtKey4 As System.Windows.Forms.TextBox
    Friend WithEvents txtKey3 As System.Windows.Forms.TextBox
    Friend WithEvents txtKey2 As System.Windows.Forms.TextBox
    Friend WithEvents txtKey1 As System.Windows.Forms.TextBox
    Friend WithEvents btnLicense As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents picSupport As System.Windows.Forms.PictureBox
End Class
