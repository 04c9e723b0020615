''' <summary>
''' Registers a file extension under HKEY_CLASSES_ROOT so the shell opens it with this executable
''' and shows Document.ico from the program folder. The extension key's default value is the
''' executable's file name, and a key with that same name gets the description, the
''' shell\open\command line and the DefaultIcon value. Steps run in order and stop at the first
''' registry call that fails. Associate returns True only when every step succeeds.
''' </summary>
Module Estensione
    Private Const ERROR_SUCCESS As Short = 0
    Private Const ERROR_BADDB As Short = 1
    Private Const ERROR_BADKEY As Short = 2
    Private Const ERROR_CANTOPEN As Short = 3
    Private Const ERROR_CANTREAD As Short = 4
    Private Const ERROR_CANTWRITE As Short = 5
    Private Const ERROR_OUTOFMEMORY As Short = 6
    Private Const ERROR_INVALID_PARAMETER As Short = 7
    Private Const ERROR_ACCESS_DENIED As Short = 8
    Private Const HKEY_CLASSES_ROOT As Integer = &H80000000
    Private Const MAX_PATH As Short = 256
    Private Const REG_SZ As Short = 1

    Private Declare Function RegCreateKey Lib "advapi32.DLL" Alias "RegCreateKeyA" (ByVal hKey As Integer, ByVal lpszSubKey As String, ByRef lphKey As Integer) As Integer
    Private Declare Function RegSetValue Lib "advapi32.DLL" Alias "RegSetValueA" (ByVal hKey As Integer, ByVal lpszSubKey As String, ByVal fdwType As Integer, ByVal lpszValue As String, ByVal dwLength As Integer) As Integer
    Private Declare Function RegCloseKey Lib "advapi32.DLL" (ByVal hKey As Integer) As Integer

    Public Function Associate(ByVal Ext As String, Optional ByVal Description As String = "") As Boolean
        Dim Key As Integer
        Dim lret As Integer, RegValue As String, SubKey As String, cmd As String

        ' Associa l'estensione al programma
        ' e poi crea una chiave che serve ad associare l'icona al programma
        Dim StrPath As String = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"
        Dim StrProgramName As String = My.Application.Info.AssemblyName & ".exe"

        ' Verify if '.' is in the Extension, otherwise add
        If InStr(Ext, ".") = 0 Then
            Ext = "." & Ext
        End If

        SubKey = Ext
        RegValue = StrProgramName

        ' create new key under HKEY_CLASSES_ROOT
        lret = RegCreateKey(HKEY_CLASSES_ROOT, SubKey, Key)

        ' A failed step exits with the default return value False, and keys written by earlier
        ' steps stay in the registry.
        If lret <> ERROR_SUCCESS Then Exit Function

        lret = RegSetValue(Key, "", REG_SZ, RegValue, 0)
        RegCloseKey(Key)

        If lret <> ERROR_SUCCESS Then Exit Function

        ' The key name matches the default value just written under the extension key, which is
        ' what links the extension to this key.
        SubKey = StrProgramName
        ' The shell replaces %1 with the opened document's path, so the program is launched with
        ' that file as its argument.
        cmd = StrPath + " %1"

        lret = RegCreateKey(HKEY_CLASSES_ROOT, SubKey, Key)

        If lret <> ERROR_SUCCESS Then
            Exit Function
        End If

        lret = RegSetValue(Key, "", REG_SZ, Description, MAX_PATH)

        If lret <> ERROR_SUCCESS Then
            RegCloseKey(Key)
            Exit Function
        End If

        lret = RegSetValue(Key, "shell\open\command", REG_SZ, cmd, MAX_PATH)
        RegCloseKey(Key)

        If lret <> ERROR_SUCCESS Then
            Exit Function
        End If

        ' finally, set the default icon for the newly associated extension
        cmd = My.Application.Info.DirectoryPath & "\Document.ico"

        ' The program key was closed after writing the command, so it is opened again to add the
        ' DefaultIcon subkey.
        lret = RegCreateKey(HKEY_CLASSES_ROOT, SubKey, Key)

        If lret <> ERROR_SUCCESS Then
            Exit Function
        End If

        lret = RegSetValue(Key, "DefaultIcon", REG_SZ, cmd, MAX_PATH)
        RegCloseKey(Key)

        If lret <> ERROR_SUCCESS Then Exit Function

        ' if no error, return a success
        Associate = True
    End Function
End Module
