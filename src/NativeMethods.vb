' Holds Win32 shell constants and an ANSI ShellExecute import, so callers can open a file or
' document and compare the returned code with the listed error values.
Namespace DRALAVIA
Friend NotInheritable Class NativeMethods
    Friend Const SW_SHOWNORMAL As Short = 1
    Friend Const SE_ERR_FNF As Short = 2
    Friend Const SE_ERR_PNF As Short = 3
    Friend Const SE_ERR_ACCESSDENIED As Short = 5
    Friend Const SE_ERR_OOM As Short = 8
    Friend Const SE_ERR_DLLNOTFOUND As Short = 32
    Friend Const SE_ERR_SHARE As Short = 26
    Friend Const SE_ERR_ASSOCINCOMPLETE As Short = 27
    Friend Const SE_ERR_DDETIMEOUT As Short = 28
    Friend Const SE_ERR_DDEFAIL As Short = 29
    Friend Const SE_ERR_DDEBUSY As Short = 30
    Friend Const SE_ERR_NOASSOC As Short = 31
    Friend Const ERROR_BAD_FORMAT As Short = 11

    ''' <summary>
    ''' ShellExecuteA takes ANSI strings; a return value of 32 or less signals failure.
    ''' </summary>
    Friend Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (
       ByVal hwnd As Integer,
       ByVal lpszOp As String,
       ByVal lpszFile As String,
       ByVal lpszParams As String,
       ByVal lpszDir As String,
       ByVal FsShowCmd As Integer) As Integer

    ''' <summary>
    ''' The private constructor stops this holder of shared members from being instantiated.
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub
End Class
End Namespace
