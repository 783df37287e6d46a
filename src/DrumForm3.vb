' Strips the last two entries from the window's system menu when the form loads, and turns clicks
' on its buttons and on ListBoxSequence0 into parameterless events. The form does no list work
' itself; each subscriber to those events must carry out the action.
Option Strict On
Option Explicit On 

Public Class DrumForm3

    Private Sub DrumForm3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Handle already refers to a created window during Load, so the system menu can be changed
        ' before the form is shown.
        DisableCloseButton(Handle)
    End Sub

    Private Const MF_BYPOSITION As Integer = 1024
    Private Const MF_REMOVE As Integer = 4096
    Private Const MF_DISABLED As Integer = 2

    Private Declare Function RemoveMenu Lib "user32" (ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As IntPtr
    Private Declare Function GetSystemMenu Lib "user32" (ByVal hWnd As IntPtr, ByVal bRevert As Boolean) As IntPtr
    Private Declare Function GetMenuItemCount Lib "user32" (ByVal hMenu As IntPtr) As Integer
    Private Declare Function DrawMenuBar Lib "user32" (ByVal hwnd As IntPtr) As Boolean

    Sub DisableCloseButton(ByVal hwnd As IntPtr)
        Dim hMenu As IntPtr
        Dim nCount As Integer
        hMenu = GetSystemMenu(hwnd, False)
        nCount = GetMenuItemCount(hMenu)
        ' With nCount entries, the last index is removed first, so nCount - 2 still names the
        ' entry before it; with 7 entries, index 6 goes, then index 5.
        RemoveMenu(hMenu, nCount - 1, MF_BYPOSITION Or MF_DISABLED)
        RemoveMenu(hMenu, nCount - 2, MF_BYPOSITION Or MF_DISABLED)
        DrawMenuBar(hwnd)
    End Sub

    ''' <summary>
    ''' These events pass no arguments, so handlers read any needed state from the form themselves.
    ''' </summary>
    Public Event ListBoxCopy()
    Public Event ListBoxPaste()
    Public Event ListBoxRemove()
    Public Event ListBoxUp()
    Public Event ListBoxDown()
    Public Event ListBoxEdit()
    Public Event ListBoxClear()
    Public Event ListBoxSelection()


    Private Sub ButtonCopy_Click(sender As Object, e As EventArgs) Handles ButtonCopy.Click
        RaiseEvent ListBoxCopy()
    End Sub
    Private Sub ButtonPaste_Click(sender As Object, e As EventArgs) Handles ButtonPaste.Click
        RaiseEvent ListBoxPaste()
    End Sub
    Private Sub ButtonRemove_Click(sender As Object, e As EventArgs) Handles ButtonRemove.Click
        RaiseEvent ListBoxRemove()
    End Sub
    Private Sub ButtonUp_Click(sender As Object, e As EventArgs) Handles ButtonUp.Click
        RaiseEvent ListBoxUp()
    End Sub
    Private Sub ButtonDown_Click(sender As Object, e As EventArgs) Handles ButtonDown.Click
        RaiseEvent ListBoxDown()
    End Sub
    Private Sub ButtonClear_Click(sender As Object, e As EventArgs) Handles ButtonClear.Click
        RaiseEvent ListBoxClear()
    End Sub
    ''' <summary>
    ''' Only mouse clicks raise this, so keyboard selection changes do not.
    ''' </summary>
    Private Sub ListBoxSequence0_MouseClick(sender As Object, e As MouseEventArgs) Handles ListBoxSequence0.MouseClick
        RaiseEvent ListBoxSelection()
    End Sub
End Class
