''' <summary>
''' Removes the Size, Move or Close entries from a window's system menu. DeleteFromControlMenu gets
''' the menu handle and deletes the given command ID, and each wrapper passes a fixed ID. If the
''' window or menu handle is zero, it returns 0 and changes nothing.
''' </summary>
Module modSDSControlMenu
  Public Declare Function GetSystemMenu Lib "user32" Alias "GetSystemMenu" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
  Public Declare Function DeleteMenu Lib "user32" Alias "DeleteMenu" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
  Private Const SC_SIZE As Integer = &HF000
  Private Const SC_MOVE As Integer = &HF010
  Private Const SC_CLOSE As Integer = &HF060

  Private Const MF_BYCOMMAND As Integer = &H0

  Public Function DeleteFromControlMenu(ByVal hwnd As Integer, ByVal commandId As Integer) As Integer

    Dim hMenu As Integer

    If hwnd = 0 Then Exit Function

    ' A bRevert of 0 returns the window's own editable copy of the menu.
    hMenu = GetSystemMenu(hwnd, 0)
    If hMenu = 0 Then Exit Function

    ' MF_BYCOMMAND makes nPosition a command ID rather than an index.
    DeleteFromControlMenu = DeleteMenu(hMenu, commandId, MF_BYCOMMAND)

  End Function

  Public Function DeleteSizeFromControlMenu(ByVal hwnd As Integer) As Integer
    DeleteSizeFromControlMenu = DeleteFromControlMenu(hwnd, SC_SIZE)
  End Function

  Public Function DeleteMoveFromControlMenu(ByVal hwnd As Integer) As Integer
    DeleteMoveFromControlMenu = DeleteFromControlMenu(hwnd, SC_MOVE)
  End Function

  Public Function DeleteCloseFromControlMenu(ByVal hwnd As Integer) As Integer
    DeleteCloseFromControlMenu = DeleteFromControlMenu(hwnd, SC_CLOSE)
  End Function

End Module
