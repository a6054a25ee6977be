''' <summary>
''' Manages a five-box numeric license key: it loads the boxes and a run counter from license.dat,
''' validates the key, and writes everything back. loadData fills the boxes and iExecCount from the
''' file's first six lines and calls checkLicense, which sets bLicenseKey. saveData writes the same
''' six lines in the same order, so the two methods must stay in step. The boxes re-run checkLicense
''' on every key release, and the OK button checks again before hiding the form.
''' </summary>
Public Class frmSwReg

#Region "変数・定数"
    Private Const FILE_LICENSE As String = "license.dat"

    ''' <summary>
    ''' Holds the result of the last checkLicense call; while it is True, loadData returns without
    ''' reading the file.
    ''' </summary>
    Public bLicenseKey As Boolean = True    'False / True
    ''' <summary>
    ''' Run count kept as the sixth line of license.dat; this form only loads and saves it.
    ''' </summary>
    Public iExecCount As Integer = 0
#End Region

    Public Sub loadData(ByVal sDir As String)
        If bLicenseKey = True Then
            Return
        End If
        Dim sLicenceFile As String = sDir & "\" & FILE_LICENSE
        If System.IO.File.Exists(sLicenceFile) Then
            Dim reader As New System.IO.StreamReader(sLicenceFile, System.Text.Encoding.GetEncoding("shift_jis"))
            ' Peek returns -1 at end of file, so a short file leaves the remaining boxes
            ' unchanged.
            If 0 <= reader.Peek Then txtKey1.Text = reader.ReadLine() '1行読み込む
            If 0 <= reader.Peek Then txtKey2.Text = reader.ReadLine() '2行読み込む
            If 0 <= reader.Peek Then txtKey3.Text = reader.ReadLine() '3行読み込む
            If 0 <= reader.Peek Then txtKey4.Text = reader.ReadLine() '4行読み込む
            If 0 <= reader.Peek Then txtKey5.Text = reader.ReadLine() '5行読み込む
            If 0 <= reader.Peek Then
                Dim wstr As String = ""
                wstr = reader.ReadLine()   '6行読み込む
                ' An empty sixth line keeps the current count; text that is not an integer makes
                ' Integer.Parse throw.
                If 0 < wstr.Length Then
                    iExecCount = Integer.Parse(wstr)
                End If
            End If
            ' A stored key that fails validation is cleared, so the boxes show nothing rather than
            ' a bad key.
            Call checkLicense()
            If bLicenseKey = False Then
                txtKey1.Text = ""
                txtKey2.Text = ""
                txtKey3.Text = ""
                txtKey4.Text = ""
                txtKey5.Text = ""
            End If
            reader.Close()
        End If
    End Sub

    Public Sub saveData(ByVal sDir As String)
        If System.IO.Directory.Exists(sDir) = False Then
            System.IO.Directory.CreateDirectory(sDir)
            ' Checked again after CreateDirectory; if the folder still does not exist, nothing is
            ' written.
            If System.IO.Directory.Exists(sDir) = False Then
                Return
            End If
        End If
        Dim sLicenceFile As String = sDir & "\" & FILE_LICENSE

        ' False overwrites any existing file, and the lines follow loadData's reading order with
        ' the count last.
        Dim write As New System.IO.StreamWriter(sLicenceFile, False, System.Text.Encoding.GetEncoding("shift_jis"))
        write.WriteLine(txtKey1.Text)
        write.WriteLine(txtKey2.Text)
        write.WriteLine(txtKey3.Text)
        write.WriteLine(txtKey4.Text)
        write.WriteLine(txtKey5.Text)
        write.WriteLine(iExecCount.ToString())
        write.Close()
    End Sub

    ''' <summary>
    ''' Builds four check digits from the 16 digits of boxes 1 to 4, one digit per pass. Each pass
    ''' adds every digit times one multiplier at even positions and another at odd positions, XORed
    ''' with 10 or 5 respectively, then keeps the sum mod 10. In pass one, a 3 at position 0 adds 3
    ''' Xor 10 = 9, and a 7 at position 1 adds 21 Xor 5 = 16. Long.Parse accepts digits only, which
    ''' checkLicense ensures before calling.
    ''' </summary>
    Private Function getCheckDigit() As String
        Dim sDigit As String = ""
        Dim sKey As String = txtKey1.Text & txtKey2.Text & txtKey3.Text & txtKey4.Text

        Dim iCntr As Integer = 0
        Dim iSum As Long = 0
        For iCntr = 0 To sKey.Length - 1
            If (iCntr Mod 2) = 0 Then
                iSum += (Long.Parse(sKey.Substring(iCntr, 1)) * 1) Xor 10
            Else
                iSum += (Long.Parse(sKey.Substring(iCntr, 1)) * 3) Xor 5
            End If
        Next
        sDigit &= (iSum Mod 10).ToString

        iSum = 0
        For iCntr = 0 To sKey.Length - 1
            If (iCntr Mod 2) = 0 Then
                iSum += (Long.Parse(sKey.Substring(iCntr, 1)) * 3) Xor 10
            Else
                iSum += (Long.Parse(sKey.Substring(iCntr, 1)) * 7) Xor 5
            End If
        Next
        sDigit &= (iSum Mod 10).ToString

        iSum = 0
        For iCntr = 0 To sKey.Length - 1
            If (iCntr Mod 2) = 0 Then
                iSum += (Long.Parse(sKey.Substring(iCntr, 1)) * 7) Xor 10
            Else
                iSum += (Long.Parse(sKey.Substring(iCntr, 1)) * 9) Xor 5
            End If
        Next
        sDigit &= (iSum Mod 10).ToString

        iSum = 0
        For iCntr = 0 To sKey.Length - 1
            If (iCntr Mod 2) = 0 Then
                iSum += (Long.Parse(sKey.Substring(iCntr, 1)) * 9) Xor 10
            Else
                iSum += (Long.Parse(sKey.Substring(iCntr, 1)) * 1) Xor 5
            End If
        Next
        sDigit &= (iSum Mod 10).ToString

        Return sDigit
    End Function

    ''' <summary>
    ''' The key is valid only when every box holds four digits and the fifth box equals the check
    ''' digits of the first four.
    ''' </summary>
    Public Sub checkLicense()
        ' Set first so that an early return for a malformed box leaves the key invalid.
        bLicenseKey = False
        For Each txtKey As TextBox In New TextBox() {txtKey1, txtKey2, txtKey3, txtKey4, txtKey5}
            If Not System.Text.RegularExpressions.Regex.IsMatch(txtKey.Text, "^[0-9]{4}$") Then
                Return
            End If
        Next
        bLicenseKey = (txtKey5.Text = getCheckDigit())
    End Sub

    Private Sub txtKey_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKey5.KeyPress, txtKey4.KeyPress, txtKey3.KeyPress, txtKey2.KeyPress, txtKey1.KeyPress
        ' Non-digit keys other than backspace are swallowed, so typing puts only digits in the
        ' boxes.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
        If "0"c <= e.KeyChar And e.KeyChar <= "9"c Then
            ' When this digit fills the box to MaxLength, focus moves to the next control in tab
            ' order; from txtKey5 it wraps back to txtKey1.
            If CType(sender, TextBox).Text.Length = CType(sender, TextBox).MaxLength - 1 Then
                If CType(sender, TextBox).Name = "txtKey5" Then
                    Me.txtKey1.Focus()
                    Return
                End If
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            End If
        End If
    End Sub

    Private Sub txtKey_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKey5.KeyUp, txtKey4.KeyUp, txtKey3.KeyUp, txtKey2.KeyUp, txtKey1.KeyUp
        Call checkLicense()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Call checkLicense()
        If bLicenseKey = False Then
            MsgBox("ライセンスキーが正しくありません。")
        Else
            ' Saving and re-enabling quitApp happen only for a valid key; the form is hidden, not
            ' closed.
            Call frmMain.saveData()
            frmMain.quitApp.Enabled = True
            Me.Visible = False
        End If
    End Sub

    Private Sub BtnLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicense.Click
        Dim url As String = "https://snapshot-tool.example/ssreg.htm"
        Process.Start(url)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel re-enables quitApp and hides the form without validating or saving.
        frmMain.quitApp.Enabled = True
        Me.Visible = False
    End Sub

    Private Sub picSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSupport.Click
        Dim url As String = "https://snapshot-tool.example/"
        Process.Start(url)
    End Sub
End Class
