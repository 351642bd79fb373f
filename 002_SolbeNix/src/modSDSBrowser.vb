''' <summary>
''' Opens a file with whatever program Windows associates with it, by passing its path to the
''' ShellExecute API with the "Open" verb. The constants are the window-show values that the API
''' accepts, and only the normal value is used here.
''' </summary>
Module modSDSBrowser
  Private Declare Function ShellExecute Lib "shell32.dll" _
    Alias "ShellExecuteA" (ByVal hwnd As Integer, _
    ByVal lpOperation As String, ByVal lpFile As String, _
    ByVal lpParameters As String, ByVal lpDirectory As String, _
    ByVal nShowCmd As Integer) As Integer

  ' ShellExecute nShowCmd values.
  ' The ShellExecute() API will not work with SW_MIN = 0.
  Private Const SW_HIDE As Short = 0
  Private Const SW_SHOWNORMAL As Short = 1
  Private Const SW_NORMAL As Short = 1
  Private Const SW_SHOWMINIMIZED As Short = 2
  Private Const SW_SHOWMAXIMIZED As Short = 3
  Private Const SW_MAXIMIZE As Short = 3
  Private Const SW_SHOWNOACTIVATE As Short = 4
  Private Const SW_SHOW As Short = 5
  Private Const SW_MINIMIZE As Short = 6
  Private Const SW_SHOWMINNOACTIVE As Short = 7
  Private Const SW_SHOWNA As Short = 8
  Private Const SW_RESTORE As Short = 9
  Private Const SW_SHOWDEFAULT As Short = 10
  Private Const SW_MAX As Short = 10

  Function ShellOpenFile(ByRef file As String) As Integer
    ' The result comes straight from ShellExecute. A value above 32 means success. A zero hwnd
    ' gives no owner window.
    ShellOpenFile = ShellExecute(0, "Open", file, "", "", SW_NORMAL)
  End Function
End Module
