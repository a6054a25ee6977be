' Registers a system-wide hot key for a window on construction, turning a Keys value into the
' modifier flags and virtual-key code RegisterHotKey takes, and precomputes the lParam a WM_HOTKEY
' message carries for that combination. Unregister releases the registration once; clearing the
' handle makes later calls return early.
Imports System.Runtime.InteropServices

Friend Class HotKey
    Private hWnd As System.IntPtr
    Private ReadOnly id As Integer
    Private ReadOnly _lParam As System.IntPtr
    Public Sub New(hWnd As System.IntPtr, id As Integer, key As System.Windows.Forms.Keys)
        Me.hWnd = hWnd
        Me.id = id

        ' Keys keeps the key code in the low 16 bits and the modifiers in the high 16 (Shift 1,
        ' Control 2, Alt 4 once shifted down); RegisterHotKey takes Alt 1, Control 2, Shift 4.
        Dim nVirtKey As Integer = key And Keys.KeyCode
        Dim nModifiers As Integer = ((key And Keys.Alt) >> 18) Or ((key And Keys.Control) >> 16) Or ((key And Keys.Shift) >> 14)

        ' Modifiers go in the low word and the key in the high word, so Ctrl+A gives modifiers 2,
        ' key 0x41, and lParam 0x00410002.
        _lParam = New System.IntPtr(nModifiers Or (nVirtKey << 16))

        RegisterHotKey(hWnd, id, nModifiers, nVirtKey)
    End Sub

    Public Sub Unregister()
        If hWnd = System.IntPtr.Zero Then
            Return
        End If

        UnregisterHotKey(hWnd, id)
        ' Clearing the handle marks the hot key as released, so a second Unregister returns at the
        ' guard.
        hWnd = System.IntPtr.Zero
    End Sub

    Public ReadOnly Property LParam As System.IntPtr
        Get
            Return _lParam
        End Get
    End Property

    <DllImport("user32", EntryPoint:="RegisterHotKey", SetLastError:=True)>
    Private Shared Function RegisterHotKey(hWnd As System.IntPtr, id As Integer, fsModifier As Integer, vk As Integer) As Integer
    End Function

    <DllImport("user32", EntryPoint:="UnregisterHotKey", SetLastError:=True)>
    Private Shared Function UnregisterHotKey(hWnd As System.IntPtr, id As Integer) As Integer
    End Function
End Class
