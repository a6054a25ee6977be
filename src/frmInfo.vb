' A settings dialog that copies its combo-box and checkbox values into frmMain each time its
' visibility changes, on both show and hide. After copying, it refreshes frmMain's margin and
' position check marks, resets the hotkey, and saves settings to frmMain.sDir1. Every button here
' ends by hiding the form rather than closing it, so each one passes through that same
' apply-and-save path.
Imports System.IO

Public Class frmInfo
    Private Sub btnSaveAndClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAndClose.Click
        ' Hiding instead of closing raises VisibleChanged, which applies and saves the settings.
        Me.Visible = False
    End Sub

    Private Sub frmInfo_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Combo indices map to millimetres by offset: index 0 gives 3, index 9 gives 12.
        frmMain.iMargin = cmbYohaku.SelectedIndex + 3                               '印刷余白（３〜１２ｍｍ）
        ' Centered offset: index 7 gives 0, index 0 gives -7, index 14 gives +7.
        frmMain.iSegY = cmbJoge.SelectedIndex - 7                                   '印刷位置・上下（－７〜＋７ｍｍ）
        frmMain.iSegX = cmbSayu.SelectedIndex - 7                                   '印刷位置・左右（－７〜＋７ｍｍ）
        frmMain.printDlg.Checked = chkPrintDlg.Checked                  '印刷ダイアログ表示
        frmMain.noctrlkey.Checked = chkNoCtrlKey.Checked                'コントロールキーを押さずに印刷
        frmMain.noaltkey.Checked = chkNoAltKey.Checked                  'アルトキーを押して印刷
        frmMain.stopFunction.Checked = chkStopFunction.Checked          '次回起動時まで印刷処理を停止
        frmMain.putFile.Checked = chkPutFile.Checked                    '印刷せず画像ファイルとして保存する
        frmMain.setCheckMargin()
        frmMain.setCheckMarkSegX()
        frmMain.setCheckMarkSegY()
        ' The hotkey is cleared and then set again only after the key checkboxes above have been
        ' copied, so the new choices are in place when it is set.
        frmMain.clearHotKey()
        frmMain.setHotKey()
        Try
            ' A failed save is ignored, so the new values stay in memory only.
            frmMain.saveData(frmMain.sDir1)
        Catch ex As Exception
            '読み取り専用、書き込み不能、特殊・過程専用等の理由で保存できないときは何もしない
        End Try
    End Sub

    Private Sub btnOpenFolder_Click(sender As Object, e As EventArgs) Handles btnOpenFolder.Click
        Try
            If Directory.Exists(frmMain.sDir3) = False Then
                Directory.CreateDirectory(frmMain.sDir3)    'なければ作る
                ' If creation still left no folder, leave silently without opening anything.
                If Directory.Exists(frmMain.sDir3) = False Then
                    Exit Sub
                End If
            End If
            Process.Start(frmMain.sDir3)
            Me.Visible = False
        Catch ex As Exception
            'エラーでも何もしない
        End Try
    End Sub

    Private Sub lblLicenseKey2_Click(sender As Object, e As EventArgs) Handles lblLicenseKey2.Click
        Dim sMSG = "ライセンスキーを削除しても、よろしいですか？"
        Dim sTitle = "スナップシューター"
        '表示する
        If MessageBox.Show(sMSG, sTitle,
                           MessageBoxButtons.YesNo,
                           MessageBoxIcon.Exclamation,
                           MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            'ライセンスキーを削除する
            frmSwReg.txtKey1.Text = ""
            frmSwReg.txtKey2.Text = ""
            frmSwReg.txtKey3.Text = ""
            frmSwReg.txtKey4.Text = ""
            frmSwReg.txtKey5.Text = ""
            ' All five key boxes are blanked before checkLicense runs, so it checks an empty key.
            frmSwReg.checkLicense()
            Me.Visible = False
            '登録板を表示
            frmSwReg.Visible = True
        End If
    End Sub

    Private Sub chkNoCtrlKey_CheckedChanged(sender As Object, e As EventArgs) Handles chkNoCtrlKey.CheckedChanged
        If chkNoCtrlKey.Checked Then
            ' Red text marks the option as not recommended while it is on.
            chkNoCtrlKey.ForeColor = Color.Red
            chkNoCtrlKey.Text = "Ctrlキーを押さずに印刷（非推奨）"
        Else
            chkNoCtrlKey.ForeColor = SystemColors.ControlText
            chkNoCtrlKey.Text = "Ctrlキーを押さずに印刷"
        End If
    End Sub

    Private Sub lblLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblLink.LinkClicked
        Process.Start("https://developer.example/")
    End Sub
End Class
