' Reads and writes string values in the Windows registry through the ANSI advapi32 functions, and
' exposes two registry-backed paths plus a check of the process's pointer size. GetRegValue opens
' a key for query, reads into a fixed 255-character buffer, closes the key and trims the
' terminating null. Both path properties read through it under HKEY_LOCAL_MACHINE. SetRegValue
' creates or opens a key, writes one REG_SZ value and closes the handle. Each call opens and
' closes its own key handle, so no registry state is kept between calls.
Option Strict Off
Option Explicit On 
Module RegFunctions

    ''' <summary>
    ''' Left zeroed by SetRegValue, so the key is created with default security and a
    ''' non-inheritable handle.
    ''' </summary>
    Structure SECURITY_ATTRIBUTES
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Boolean
    End Structure

    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    Declare Function FindExecutable Lib "shell32.dll" Alias "FindExecutableA" (ByVal lpFile As String, ByVal lpDirectory As String, ByVal lpResult As String) As Integer
    Declare Function RegSetValueEx Lib "advapi32" Alias "RegSetValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByVal szData As String, ByVal cbData As Integer) As Integer
    Declare Function RegCreateKeyEx Lib "advapi32.dll" Alias "RegCreateKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal Reserved As Integer, ByVal lpClass As String, ByVal dwOptions As Integer, ByVal samDesired As Integer, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES, ByRef phkResult As Integer, ByRef lpdwDisposition As Integer) As Integer
    Declare Function RegCloseKey Lib "advapi32" (ByVal hKey As Integer) As Integer
    Declare Function RegOpenKeyEx Lib "advapi32" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
    Declare Function RegQueryValueEx Lib "advapi32" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal szData As String, ByRef lpcbData As Integer) As Integer

    ''' <summary>
    ''' The predefined root keys have the sign bit set, so as Integer they are negative values that
    ''' still fit the hKey parameters.
    ''' </summary>
    Public Const HKEY_CLASSES_ROOT = &H80000000
    Public Const HKEY_CURRENT_USER = &H80000001
    Public Const HKEY_LOCAL_MACHINE = &H80000002
    Public Const HKEY_USERS = &H80000003

    Public Const KEY_QUERY_VALUE As Short = &H1S
    Public Const KEY_SET_VALUE As Short = &H2S
    Public Const KEY_CREATE_SUB_KEY As Short = &H4S
    Public Const KEY_ALL_ACCESS As Short = &H3FS

    Public Const REG_SZ As Short = 1
    Public Const ERROR_SUCCESS As Short = 0
    Public Const REG_OPTION_NON_VOLATILE As Short = 0
    Public Const CREATE_NEW As Short = 1
    Public Const OPEN_EXISTING As Short = 3
    Public Const SW_SHOW As Short = 5
    Public Const SW_SHOWNORMAL As Short = 1

    Public Sub SetRegValue(ByRef hKey As Integer, ByRef lpszSubKey As String, ByVal sName As String, ByVal sValue As String)

        Dim hCurKey As Integer
        Dim SecurityAttributes As SECURITY_ATTRIBUTES

        RegCreateKeyEx(hKey, lpszSubKey, 0, "", REG_OPTION_NON_VOLATILE, KEY_ALL_ACCESS, SecurityAttributes, hCurKey, CREATE_NEW)
        ' The byte count adds one so the terminating null is stored; "C:\Lib" writes 7 bytes,
        ' which matches the trim done in GetRegValue.
        RegSetValueEx(hCurKey, sName, 0, REG_SZ, sValue, Len(sValue) + 1)
        RegCloseKey(hCurKey)

    End Sub

    ''' <summary>
    ''' With no declared return type the result is typed Object; it holds the value's text, or ""
    ''' when the query fails or a runtime error is raised.
    ''' </summary>
    Public Function GetRegValue(ByRef hKey As Integer, ByRef lpszSubKey As String, ByRef szKeyName As String)

        Dim hKeyId As Integer, cbData As Integer, retVal As Integer
        Dim sValue As String

        On Error GoTo ErrHandler

        ' The buffer holds 255 characters. On success, cbData is overwritten with the stored byte
        ' count, which includes the terminating null.
        sValue = Space(255)
        cbData = Len(sValue)

        ' The result of the open is ignored, so only the query's return code decides between a
        ' value and "".
        RegOpenKeyEx(hKey, lpszSubKey, 0, KEY_QUERY_VALUE, hKeyId)

        retVal = RegQueryValueEx(hKeyId, szKeyName, 0, REG_SZ, sValue, cbData)

        ' The handle is closed before the result is tested, so it is released whether the query
        ' succeeded or not.
        RegCloseKey(hKeyId)

        If retVal = ERROR_SUCCESS Then
            ' Drops the terminating null. For example, "C:\Lib" comes back with cbData = 7, so 6
            ' characters are returned.
            GetRegValue = Left(sValue, cbData - 1)
        Else
            GetRegValue = ""
        End If


        Exit Function

ErrHandler:

        ' Reports the error number and message to the user, then returns "" like a failed query.
        MsgBox("ERROR #" & Str(Err.Number) & " : " & ErrorToString() & vbCr & "Please exit and try again.")

        GetRegValue = ""

    End Function

    Public ReadOnly Property is64BitProcess() As Boolean
        Get
            Dim Size As Integer

            ' IntPtr is 4 bytes in a 32-bit process and 8 bytes in a 64-bit one, so 8 * 8 = 64
            ' gives True. This reflects the running process, not the operating system.
            Size = Runtime.InteropServices.Marshal.SizeOf(GetType(IntPtr))

            '---8 is 64-bit---

            If (Size * 8 = 64) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property InstallPath() As String
        Get

            Dim t_KEY_STRING As String, t_VALUE_NAME As String, t_VALUE As String

            ' Reads InstallLocation from this product's uninstall entry under HKEY_LOCAL_MACHINE.
            t_KEY_STRING = "SOFTWARE\MICROSOFT\WINDOWS\currentversion\Uninstall\{43CB0FF5-78A5-43B7-ABF1-57EE3E7E733F}"
            t_VALUE_NAME = "InstallLocation"

            t_VALUE = GetRegValue(HKEY_LOCAL_MACHINE, t_KEY_STRING, t_VALUE_NAME)


            If t_VALUE IsNot String.Empty Then
                InstallPath = t_VALUE
            Else
                ' The second read uses the same key and value name, and its result is returned as
                ' is, possibly "".
                t_KEY_STRING = "SOFTWARE\MICROSOFT\WINDOWS\currentversion\Uninstall\{43CB0FF5-78A5-43B7-ABF1-57EE3E7E733F}"
                t_VALUE_NAME = "InstallLocation"
                t_VALUE = GetRegValue(HKEY_LOCAL_MACHINE, t_KEY_STRING, t_VALUE_NAME)

                InstallPath = t_VALUE
            End If

        End Get
    End Property

    Public ReadOnly Property LibraryPath() As String
        Get

            Dim t_KEY_STRING As String, t_VALUE_NAME As String, t_VALUE As String

            ' Any error from the read is cleared rather than raised, so callers receive "" when
            ' the value cannot be read.
            On Error Resume Next

            t_KEY_STRING = "SOFTWARE\EvleRio\HyDrawLibrary Manager"
            t_VALUE_NAME = "LibraryDataPath"

            t_VALUE = GetRegValue(HKEY_LOCAL_MACHINE, t_KEY_STRING, t_VALUE_NAME)

            If Err.Number <> 0 Then
                Err.Clear()
            End If

            LibraryPath = t_VALUE
        End Get
    End Property
End Module
