<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.picMain = New System.Windows.Forms.PictureBox()
        Me.prtMain = New System.Drawing.Printing.PrintDocument()
        Me.menTaskTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.dispWebPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.setLicense = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.marginSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.margin3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.margin4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.margin5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.margin6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.margin7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.margin8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.margin9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.margin10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.margin11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.margin12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectY = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectYm7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectYm6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectYm5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectYm4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectYm3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectYm2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectYm1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectY0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectYp1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectYp2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectYp3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectYp4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectYp5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectYp6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectYp7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectX = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectXm7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectXm6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectXm5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectXm4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectXm3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectXm2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectXm1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectX0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectXp1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectXp2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectXp3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectXp4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectXp5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectXp6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.posSelectXp7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.printDlg = New System.Windows.Forms.ToolStripMenuItem()
        Me.noctrlkey = New System.Windows.Forms.ToolStripMenuItem()
        Me.noaltkey = New System.Windows.Forms.ToolStripMenuItem()
        Me.stopFunction = New System.Windows.Forms.ToolStripMenuItem()
        Me.putFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.openFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.quitApp = New System.Windows.Forms.ToolStripMenuItem()
        Me.icoTaskTray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnSupportPage = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.timMain = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menTaskTray.SuspendLayout()
        Me.SuspendLayout()
        '
        'picMain
        '
        Me.picMain.Location = New System.Drawing.Point(12, 7)
        Me.picMain.Name = "picMain"
        Me.picMain.Size = New System.Drawing.Size(8000, 6000)
        Me.picMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMain.TabIndex = 55
        Me.picMain.TabStop = False
        '
        'prtMain
        '
        Me.prtMain.DocumentName = "VELDEVIA Snapshooter"
        '
        'menTaskTray
        '
        Me.menTaskTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.dispWebPage, Me.setLicense, Me.ToolStripMenuItem2, Me.marginSelect, Me.posSelect, Me.printDlg, Me.noctrlkey, Me.noaltkey, Me.stopFunction, Me.putFile, Me.ToolStripSeparator1, Me.openFolder, Me.ToolStripMenuItem1, Me.quitApp})
        Me.menTaskTray.Name = "menTaskTray"
        Me.menTaskTray.Size = New System.Drawing.Size(319, 264)
        '
        'dispWebPage
        '
        Me.dispWebPage.Name = "dispWebPage"
        Me.dispWebPage.Size = New System.Drawing.Size(318, 22)
        Me.dispWebPage.Text = "詳しい説明（ウェブページ）"
        '
        'setLicense
        '
        Me.setLicense.Name = "setLicense"
        Me.setLicense.Size = New System.Drawing.Size(318, 22)
        Me.setLicense.Text = "ライセンス登録"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(315, 6)
        '
        'marginSelect
        '
        Me.marginSelect.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.margin3, Me.margin4, Me.margin5, Me.margin6, Me.margin7, Me.margin8, Me.margin9, Me.margin10, Me.margin11, Me.margin12})
        Me.marginSelect.Name = "marginSelect"
        Me.marginSelect.Size = New System.Drawing.Size(318, 22)
        Me.marginSelect.Text = "印刷余白"
        '
        'margin3
        '
        Me.margin3.Name = "margin3"
        Me.margin3.Size = New System.Drawing.Size(106, 22)
        Me.margin3.Tag = "3"
        Me.margin3.Text = "3mm"
        '
        'margin4
        '
        Me.margin4.Name = "margin4"
        Me.margin4.Size = New System.Drawing.Size(106, 22)
        Me.margin4.Tag = "4"
        Me.margin4.Text = "4mm"
        '
        'margin5
        '
        Me.margin5.Name = "margin5"
        Me.margin5.Size = New System.Drawing.Size(106, 22)
        Me.margin5.Tag = "5"
        Me.margin5.Text = "5mm"
        '
        'margin6
        '
        Me.margin6.Name = "margin6"
        Me.margin6.Size = New System.Drawing.Size(106, 22)
        Me.margin6.Tag = "6"
        Me.margin6.Text = "6mm"
        '
        'margin7
        '
        Me.margin7.Name = "margin7"
        Me.margin7.Size = New System.Drawing.Size(106, 22)
        Me.margin7.Tag = "7"
        Me.margin7.Text = "7mm"
        '
        'margin8
        '
        Me.margin8.Checked = True
        Me.margin8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.margin8.Name = "margin8"
        Me.margin8.Size = New System.Drawing.Size(106, 22)
        Me.margin8.Tag = "8"
        Me.margin8.Text = "8mm"
        '
        'margin9
        '
        Me.margin9.Name = "margin9"
        Me.margin9.Size = New System.Drawing.Size(106, 22)
        Me.margin9.Tag = "9"
        Me.margin9.Text = "9mm"
        '
        'margin10
        '
        Me.margin10.Name = "margin10"
        Me.margin10.Size = New System.Drawing.Size(106, 22)
        Me.margin10.Tag = "10"
        Me.margin10.Text = "10mm"
        '
        'margin11
        '
        Me.margin11.Name = "margin11"
        Me.margin11.Size = New System.Drawing.Size(106, 22)
        Me.margin11.Tag = "11"
        Me.margin11.Text = "11mm"
        '
        'margin12
        '
        Me.margin12.Name = "margin12"
        Me.margin12.Size = New System.Drawing.Size(106, 22)
        Me.margin12.Tag = "12"
        Me.margin12.Text = "12mm"
        '
        'posSelect
        '
        Me.posSelect.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.posSelectY, Me.posSelectX})
        Me.posSelect.Name = "posSelect"
        Me.posSelect.Size = New System.Drawing.Size(318, 22)
        Me.posSelect.Text = "印字位置"
        '
        'posSelectY
        '
        Me.posSelectY.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.posSelectYm7, Me.posSelectYm6, Me.posSelectYm5, Me.posSelectYm4, Me.posSelectYm3, Me.posSelectYm2, Me.posSelectYm1, Me.posSelectY0, Me.posSelectYp1, Me.posSelectYp2, Me.posSelectYp3, Me.posSelectYp4, Me.posSelectYp5, Me.posSelectYp6, Me.posSelectYp7})
        Me.posSelectY.Name = "posSelectY"
        Me.posSelectY.Size = New System.Drawing.Size(98, 22)
        Me.posSelectY.Text = "上下"
        '
        'posSelectYm7
        '
        Me.posSelectYm7.Name = "posSelectYm7"
        Me.posSelectYm7.Size = New System.Drawing.Size(108, 22)
        Me.posSelectYm7.Tag = "-7"
        Me.posSelectYm7.Text = "-7mm"
        '
        'posSelectYm6
        '
        Me.posSelectYm6.Name = "posSelectYm6"
        Me.posSelectYm6.Size = New System.Drawing.Size(108, 22)
        Me.posSelectYm6.Tag = "-6"
        Me.posSelectYm6.Text = "-6mm"
        '
        'posSelectYm5
        '
        Me.posSelectYm5.Name = "posSelectYm5"
        Me.posSelectYm5.Size = New System.Drawing.Size(108, 22)
        Me.posSelectYm5.Tag = "-5"
        Me.posSelectYm5.Text = "-5mm"
        '
        'posSelectYm4
        '
        Me.posSelectYm4.Name = "posSelectYm4"
        Me.posSelectYm4.Size = New System.Drawing.Size(108, 22)
        Me.posSelectYm4.Tag = "-4"
        Me.posSelectYm4.Text = "-4mm"
        '
        'posSelectYm3
        '
        Me.posSelectYm3.Name = "posSelectYm3"
        Me.posSelectYm3.Size = New System.Drawing.Size(108, 22)
        Me.posSelectYm3.Tag = "-3"
        Me.posSelectYm3.Text = "-3mm"
        '
        'posSelectYm2
        '
        Me.posSelectYm2.Name = "posSelectYm2"
        Me.posSelectYm2.Size = New System.Drawing.Size(108, 22)
        Me.posSelectYm2.Tag = "-2"
        Me.posSelectYm2.Text = "-2mm"
        '
        'posSelectYm1
        '
        Me.posSelectYm1.Name = "posSelectYm1"
        Me.posSelectYm1.Size = New System.Drawing.Size(108, 22)
        Me.posSelectYm1.Tag = "-1"
        Me.posSelectYm1.Text = "-1mm"
        '
        'posSelectY0
        '
        Me.posSelectY0.Checked = True
        Me.posSelectY0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.posSelectY0.Name = "posSelectY0"
        Me.posSelectY0.Size = New System.Drawing.Size(108, 22)
        Me.posSelectY0.Tag = "0"
        Me.posSelectY0.Text = "±0mm"
        '
        'posSelectYp1
        '
        Me.posSelectYp1.Name = "posSelectYp1"
        Me.posSelectYp1.Size = New System.Drawing.Size(108, 22)
        Me.posSelectYp1.Tag = "1"
        Me.posSelectYp1.Text = "+1mm"
        '
        'posSelectYp2
        '
        Me.posSelectYp2.Name = "posSelectYp2"
        Me.posSelectYp2.Size = New System.Drawing.Size(108, 22)
        Me.posSelectYp2.Tag = "2"
        Me.posSelectYp2.Text = "+2mm"
        '
        'posSelectYp3
        '
        Me.posSelectYp3.Name = "posSelectYp3"
        Me.posSelectYp3.Size = New System.Drawing.Size(108, 22)
        Me.posSelectYp3.Tag = "3"
        Me.posSelectYp3.Text = "+3mm"
        '
        'posSelectYp4
        '
        Me.posSelectYp4.Name = "posSelectYp4"
        Me.posSelectYp4.Size = New System.Drawing.Size(108, 22)
        Me.posSelectYp4.Tag = "4"
        Me.posSelectYp4.Text = "+4mm"
        '
        'posSelectYp5
        '
        Me.posSelectYp5.Name = "posSelectYp5"
        Me.posSelectYp5.Size = New System.Drawing.Size(108, 22)
        Me.posSelectYp5.Tag = "5"
        Me.posSelectYp5.Text = "+5mm"
        '
        'posSelectYp6
        '
        Me.posSelectYp6.Name = "posSelectYp6"
        Me.posSelectYp6.Size = New System.Drawing.Size(108, 22)
        Me.posSelectYp6.Tag = "6"
        Me.posSelectYp6.Text = "+6mm"
        '
        'posSelectYp7
        '
        Me.posSelectYp7.Name = "posSelectYp7"
        Me.posSelectYp7.Size = New System.Drawing.Size(108, 22)
        Me.posSelectYp7.Tag = "7"
        Me.posSelectYp7.Text = "+7mm"
        '
        'posSelectX
        '
        Me.posSelectX.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.posSelectXm7, Me.posSelectXm6, Me.posSelectXm5, Me.posSelectXm4, Me.posSelectXm3, Me.posSelectXm2, Me.posSelectXm1, Me.posSelectX0, Me.posSelectXp1, Me.posSelectXp2, Me.posSelectXp3, Me.posSelectXp4, Me.posSelectXp5, Me.posSelectXp6, Me.posSelectXp7})
        Me.posSelectX.Name = "posSelectX"
        Me.posSelectX.Size = New System.Drawing.Size(98, 22)
        Me.posSelectX.Text = "左右"
        '
        'posSelectXm7
        '
        Me.posSelectXm7.Name = "posSelectXm7"
        Me.posSelectXm7.Size = New System.Drawing.Size(108, 22)
        Me.posSelectXm7.Tag = "-7"
        Me.posSelectXm7.Text = "-7mm"
        '
        'posSelectXm6
        '
        Me.posSelectXm6.Name = "posSelectXm6"
        Me.posSelectXm6.Size = New System.Drawing.Size(108, 22)
        Me.posSelectXm6.Tag = "-6"
        Me.posSelectXm6.Text = "-6mm"
        '
        'posSelectXm5
        '
        Me.posSelectXm5.Name = "posSelectXm5"
        Me.posSelectXm5.Size = New System.Drawing.Size(108, 22)
        Me.posSelectXm5.Tag = "-5"
        Me.posSelectXm5.Text = "-5mm"
        '
        'posSelectXm4
        '
        Me.posSelectXm4.Name = "posSelectXm4"
        Me.posSelectXm4.Size = New System.Drawing.Size(108, 22)
        Me.posSelectXm4.Tag = "-4"
        Me.posSelectXm4.Text = "-4mm"
        '
        'posSelectXm3
        '
        Me.posSelectXm3.Name = "posSelectXm3"
        Me.posSelectXm3.Size = New System.Drawing.Size(108, 22)
        Me.posSelectXm3.Tag = "-3"
        Me.posSelectXm3.Text = "-3mm"
        '
        'posSelectXm2
        '
        Me.posSelectXm2.Name = "posSelectXm2"
        Me.posSelectXm2.Size = New System.Drawing.Size(108, 22)
        Me.posSelectXm2.Tag = "-2"
        Me.posSelectXm2.Text = "-2mm"
        '
        'posSelectXm1
        '
        Me.posSelectXm1.Name = "posSelectXm1"
        Me.posSelectXm1.Size = New System.Drawing.Size(108, 22)
        Me.posSelectXm1.Tag = "-1"
        Me.posSelectXm1.Text = "-1mm"
        '
        'posSelectX0
        '
        Me.posSelectX0.Checked = True
        Me.posSelectX0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.posSelectX0.Name = "posSelectX0"
        Me.posSelectX0.Size = New System.Drawing.Size(108, 22)
        Me.posSelectX0.Tag = "0"
        Me.posSelectX0.Text = "±0mm"
        '
        'posSelectXp1
        '
        Me.posSelectXp1.Name = "posSelectXp1"
        Me.posSelectXp1.Size = New System.Drawing.Size(108, 22)
        Me.posSelectXp1.Tag = "1"
        Me.posSelectXp1.Text = "+1mm"
        '
        'posSelectXp2
        '
        Me.posSelectXp2.Name = "posSelectXp2"
        Me.posSelectXp2.Size = New System.Drawing.Size(108, 22)
        Me.posSelectXp2.Tag = "2"
        Me.posSelectXp2.Text = "+2mm"
        '
        'posSelectXp3
        '
        Me.posSelectXp3.Name = "posSelectXp3"
        Me.posSelectXp3.Size = New System.Drawing.Size(108, 22)
        Me.posSelectXp3.Tag = "3"
        Me.posSelectXp3.Text = "+3mm"
        '
        'posSelectXp4
        '
        Me.posSelectXp4.Name = "posSelectXp4"
        Me.posSelectXp4.Size = New System.Drawing.Size(108, 22)
        Me.posSelectXp4.Tag = "4"
        Me.posSelectXp4.Text = "+4mm"
        '
        'posSelectXp5
        '
        Me.posSelectXp5.Name = "posSelectXp5"
        Me.posSelectXp5.Size = New System.Drawing.Size(108, 22)
        Me.posSelectXp5.Tag = "5"
        Me.posSelectXp5.Text = "+5mm"
        '
        'posSelectXp6
        '
        Me.posSelectXp6.Name = "posSelectXp6"
        Me.posSelectXp6.Size = New System.Drawing.Size(108, 22)
        Me.posSelectXp6.Tag = "6"
        Me.posSelectXp6.Text = "+6mm"
        '
        'posSelectXp7
        '
        Me.posSelectXp7.Name = "posSelectXp7"
        Me.posSelectXp7.Size = New System.Drawing.Size(108, 22)
        Me.posSelectXp7.Tag = "7"
        Me.posSelectXp7.Text = "+7mm"
        '
        'printDlg
        '
        Me.printDlg.Name = "printDlg"
        Me.printDlg.Size = New System.Drawing.Size(318, 22)
        Me.printDlg.Text = "印刷前にプリンターを選択"
        '
        'noctrlkey
        '
        Me.noctrlkey.Name = "noctrlkey"
        Me.noctrlkey.Size = New System.Drawing.Size(318, 22)
        Me.noctrlkey.Text = "Ctrlキーを押さずに印刷"
        '
        'noaltkey
        '
        Me.noaltkey.Name = "noaltkey"
        Me.noaltkey.Size = New System.Drawing.Size(318, 22)
        Me.noaltkey.Text = "Altキーを押して全画面印刷"
        '
        'stopFunction
        '
        Me.stopFunction.Name = "stopFunction"
        Me.stopFunction.Size = New System.Drawing.Size(318, 22)
        Me.stopFunction.Text = "再起動されるまで機能停止"
        '
        'putFile
        '
        Me.putFile.Name = "putFile"
        Me.putFile.Size = New System.Drawing.Size(318, 22)
        Me.putFile.Text = "印刷せず画像ファイルとして「ピクチャ」フォルダへ出力"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(315, 6)
        '
        'openFolder
        '
        Me.openFolder.Name = "openFolder"
        Me.openFolder.Size = New System.Drawing.Size(318, 22)
        Me.openFolder.Text = "画像ファイルの出力先を開く"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(315, 6)
        '
        'quitApp
        '
        Me.quitApp.Name = "quitApp"
        Me.quitApp.Size = New System.Drawing.Size(318, 22)
        Me.quitApp.Text = "スナップシューターを終了"
        '
        'icoTaskTray
        '
        Me.icoTaskTray.ContextMenuStrip = Me.menTaskTray
        Me.icoTaskTray.Icon = CType(resources.GetObject("icoTaskTray.Icon"), System.Drawing.Icon)
        Me.icoTaskTray.Text = "スナップシューター"
        Me.icoTaskTray.Visible = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 65)
        Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(183, 16)
        Me.Label9.TabIndex = 66
        Me.Label9.Text = "なりますのでご注意ください。"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 40)
        Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(355, 16)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "無断でこの製品の複製物を頒布すると著作権の侵害に"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 15)
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(344, 16)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "日本国著作権法によりこの製品は保護されています。"
        '
        'btnSupportPage
        '
        Me.btnSupportPage.Location = New System.Drawing.Point(69, 96)
        Me.btnSupportPage.Name = "btnSupportPage"
        Me.btnSupportPage.Size = New System.Drawing.Size(212, 30)
        Me.btnSupportPage.TabIndex = 67
        Me.btnSupportPage.Text = "VELDEVIA サポートページはこちら..."
        Me.btnSupportPage.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(287, 96)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(84, 30)
        Me.btnOk.TabIndex = 68
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'timMain
        '
        Me.timMain.Enabled = True
        Me.timMain.Interval = 60000
        '
        'frmMain
        '
        Me.AcceptButton = Me.btnSupportPage
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(383, 137)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnSupportPage)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.picMain)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "スナップシューター"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.picMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menTaskTray.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents picMain As PictureBox
    Public WithEvents prtMain As Printing.PrintDocument
    Friend WithEvents menTaskTray As ContextMenuStrip
    Friend WithEvents quitApp As ToolStripMenuItem
    Friend WithEvents icoTaskTray As NotifyIcon
    Friend WithEvents stopFunction As ToolStripMenuItem
    Friend WithEvents dispWebPage As ToolStripMenuItem
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents btnSupportPage As Button
    Friend WithEvents btnOk As Button
    Friend WithEvents marginSelect As ToolStripMenuItem
    Friend WithEvents margin3 As ToolStripMenuItem
    Friend WithEvents margin7 As ToolStripMenuItem
    Friend WithEvents margin12 As ToolStripMenuItem
    Friend WithEvents noctrlkey As ToolStripMenuItem
    Friend WithEvents printDlg As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents posSelect As ToolStripMenuItem
    Friend WithEvents posSelectY As ToolStripMenuItem
    Friend WithEvents posSelectYm3 As ToolStripMenuItem
    Friend WithEvents posSelectYm2 As ToolStripMenuItem
    Friend WithEvents posSelectYm1 As ToolStripMenuItem
    Friend WithEvents posSelectY0 As ToolStripMenuItem
    Friend WithEvents posSelectYp1 As ToolStripMenuItem
    Friend WithEvents posSelectYp2 As ToolStripMenuItem
    Friend WithEvents posSelectYp3 As ToolStripMenuItem
    Friend WithEvents posSelectX As ToolStripMenuItem
    Friend WithEvents posSelectYm5 As ToolStripMenuItem
    Friend WithEvents posSelectYm4 As ToolStripMenuItem
    Friend WithEvents posSelectYp4 As ToolStripMenuItem
    Friend WithEvents posSelectYp5 As ToolStripMenuItem
    Friend WithEvents posSelectXm5 As ToolStripMenuItem
    Friend WithEvents posSelectXm4 As ToolStripMenuItem
    Friend WithEvents posSelectXm3 As ToolStripMenuItem
    Friend WithEvents posSelectXm2 As ToolStripMenuItem
    Friend WithEvents posSelectXm1 As ToolStripMenuItem
    Friend WithEvents posSelectX0 As ToolStripMenuItem
    Friend WithEvents posSelectXp1 As ToolStripMenuItem
    Friend WithEvents posSelectXp2 As ToolStripMenuItem
    Friend WithEvents posSelectXp3 As ToolStripMenuItem
    Friend WithEvents posSelectXp4 As ToolStripMenuItem
    Friend WithEvents posSelectXp5 As ToolStripMenuItem
    Friend WithEvents margin4 As ToolStripMenuItem
    Friend WithEvents margin5 As ToolStripMenuItem
    Friend WithEvents margin6 As ToolStripMenuItem
    Friend WithEvents margin8 As ToolStripMenuItem
    Friend WithEvents margin9 As ToolStripMenuItem
    Friend WithEvents margin10 As ToolStripMenuItem
    Friend WithEvents margin11 As ToolStripMenuItem
    Friend WithEvents posSelectXm7 As ToolStripMenuItem
    Friend WithEvents posSelectXm6 As ToolStripMenuItem
    Friend WithEvents posSelectXp6 As ToolStripMenuItem
    Friend WithEvents posSelectXp7 As ToolStripMenuItem
    Friend WithEvents posSelectYm7 As ToolStripMenuItem
    Friend WithEvents posSelectYm6 As ToolStripMenuItem
    Friend WithEvents posSelectYp6 As ToolStripMenuItem
    Friend WithEvents posSelectYp7 As ToolStripMenuItem
    Friend WithEvents timMain As Timer
    Friend WithEvents noaltkey As ToolStripMenuItem
    Friend WithEvents putFile As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents openFolder As ToolStripMenuItem
    Friend WithEvents setLicense As ToolStripMenuItem
End Class
