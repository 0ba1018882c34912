' Reads and writes settings in an INI file through the Windows profile functions in kernel32. The
' constructor fixes the file path next to the entry assembly, and IniFileName can replace it with
' a full path. sGetIniFile and nGetIniFile read through the shared buffer sDllBuff. They return
' sDefaultString or nDefaultInteger when a key is missing. PutIniFile writes one value and throws
' if the write fails. bIniTypeNormal chooses how nGetIniFile parses integers.
Imports System.IO
Imports System.Runtime.InteropServices
Public Class IniFile
    ''' <summary>
    ''' With the default "ERR", a missing key read by nGetIniFile in non-normal mode fails IsNumeric
    ''' and yields nDefaultInteger.
    ''' </summary>
    Public sDefaultString As String = "ERR"
    Public nDefaultInteger As Integer = -1
    ''' <summary>
    ''' Used only by the IniFileName setter.
    ''' </summary>
    Public bErrCheck As Boolean = True
    Public bIniTypeNormal As Boolean = True
    ''' <summary>
    ''' Length in characters; the API cuts longer values to 255 characters plus a terminator.
    ''' </summary>
    Private Const BUFFER_SIZE As Integer = 256
    ''' <summary>
    ''' Filled in place by GetPrivateProfileString and reused by every read, so each value is copied
    ''' out with Left before the next call.
    ''' </summary>
    Private sDllBuff As String
    Private sIniFile As String = ""

    <DllImport("KERNEL32", EntryPoint:="GetPrivateProfileString", CharSet:=CharSet.Unicode)>
    Private Shared Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal iniFilename As String) As Integer
    End Function

    <DllImport("KERNEL32", EntryPoint:="GetPrivateProfileInt", CharSet:=CharSet.Unicode)>
    Private Shared Function GetPrivateProfileInt(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
    End Function

    <DllImport("KERNEL32", EntryPoint:="WritePrivateProfileString", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Private Shared Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    End Function

    <DllImport("KERNEL32", EntryPoint:="GetLastError", CharSet:=CharSet.Auto)>
    Private Shared Function GetLastError() As Integer
    End Function

    Public Sub New(Optional ByVal DefIniFileName As String = "")
        Try
            sDllBuff = Space(BUFFER_SIZE)
            ' An empty name gives C:\app\Tool.ini for C:\app\Tool.exe.
            If DefIniFileName = "" Then
                Dim strExePath As String = System.Reflection.Assembly.GetEntryAssembly().Location
                sIniFile = Path.Combine(Path.GetDirectoryName(strExePath), Path.GetFileNameWithoutExtension(strExePath) & ".ini")
            Else
                Dim strExePath As String = System.Reflection.Assembly.GetEntryAssembly().Location
                ' A relative name is joined to the executable's folder; a rooted name is kept as
                ' it is by Path.Combine.
                sIniFile = Path.Combine(Path.GetDirectoryName(strExePath), DefIniFileName)
            End If
        Catch objEX As Exception
            ' On failure a dialog is shown instead of throwing, and sIniFile stays "".
            MELTENEXMessage.ShowErrorDialog(objEX.Message, "", True)
        End Try
    End Sub

    Public Property IniFileName() As String
        Get
            Return sIniFile
        End Get
        Set(ByVal value As String)
            ' A missing file throws only while bErrCheck is True; otherwise its full path is still
            ' stored.
            If Not File.Exists(value) Then
                If bErrCheck Then
                    Throw New ApplicationException(value & ":ファイルが見つかりません")
                End If
                sIniFile = Path.GetFullPath(value)
                Return
            End If
            sIniFile = Path.GetFullPath(value)
        End Set
    End Property

    Public Function sGetCurrentDir() As String
        Return Directory.GetCurrentDirectory()
    End Function

    Public Function sGetIniFile(ByVal sIniSection As String, ByVal sIniEntry As String) As String
        Dim strValue As String
        Dim intLength As Integer
        If bIniTypeNormal Then
            ' The return value is the count of characters copied without the terminator. For a
            ' value "abc" it is 3, so Left drops the padding spaces.
            intLength = GetPrivateProfileString(sIniSection, sIniEntry, sDefaultString, sDllBuff, BUFFER_SIZE, sIniFile)
            strValue = Left(sDllBuff, intLength)
        Else
            intLength = GetPrivateProfileString(sIniSection, sIniEntry, sDefaultString, sDllBuff, BUFFER_SIZE, sIniFile)
            strValue = Left(sDllBuff, intLength)
        End If
        Return strValue
    End Function

    Public Function nGetIniFile(ByVal sIniSection As String, ByVal sIniEntry As String) As Integer
        Dim intValue As Integer
        If bIniTypeNormal Then
            intValue = GetPrivateProfileInt(sIniSection, sIniEntry, nDefaultInteger, sIniFile)
        Else
            Dim intLength As Integer = GetPrivateProfileString(sIniSection, sIniEntry, sDefaultString, sDllBuff, BUFFER_SIZE, sIniFile)
            Dim strValue As String = Left(sDllBuff, intLength)
            ' Values such as "12abc" fail IsNumeric and give nDefaultInteger.
            If IsNumeric(strValue) Then
                intValue = CInt(strValue)
            Else
                intValue = nDefaultInteger
            End If
        End If
        Return intValue
    End Function

    Public Sub PutIniFile(ByVal sIniSection As String, ByVal sIniEntry As String, ByVal sIniValue As String)
        Dim intResult As Integer
        If bIniTypeNormal Then
            intResult = WritePrivateProfileString(sIniSection, sIniEntry, sIniValue, sIniFile)
        Else
            intResult = WritePrivateProfileString(sIniSection, sIniEntry, sIniValue, sIniFile)
        End If
        ' WritePrivateProfileString returns zero on failure. SetLastError on its declaration lets
        ' GetLastWin32Error report the code.
        If intResult = 0 Then
            Throw New ApplicationException("ＩＮＩファイルに値を設定できません" & vbCr & vbCr & "ＩＮＩファイル：" & sIniFile & vbCr & "値の名前［値］：" & sIniEntry & vbTab & "［" & sIniValue & "］" & vbCr & vbCr & "エラーコード：" & CStr(Marshal.GetLastWin32Error()))
        End If
    End Sub
End Class
