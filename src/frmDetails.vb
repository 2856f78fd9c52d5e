''' <summary>
''' Dialog whose window icon comes from a shared image list at index iType, which the caller must
''' set before showing it. OK closes it with DialogResult.OK.
''' </summary>
Public Class frmDetails

    Public iType As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ico As Bitmap
        ico = TXTEVTVWR.Form1.img1.Images(iType)
        ' GetHicon creates a native handle that Icon.FromHandle does not take ownership of.
        Dim iconHandle As IntPtr = ico.GetHicon()
        Me.Icon = Icon.FromHandle(iconHandle)
        ' Leaves the caret at the start with no text selected.
        txt_Description.SelectionLength = 0
        txt_Description.SelectionStart = 0
    End Sub

    ''' <summary>
    ''' The window uses the icon handle until it closes, so the handle is released only then.
    ''' </summary>
    Private Sub frmDetails_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        DestroyIcon(Me.Icon.Handle)
    End Sub

    <Runtime.InteropServices.DllImport("user32.dll")> _
    Private Shared Function DestroyIcon(ByVal handle As IntPtr) As Boolean
    End Function

End Class
