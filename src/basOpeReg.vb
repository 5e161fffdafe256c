' Reads and writes values under HKEY_CURRENT_USER and turns any exception into a fallback result
' instead of letting it propagate.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Module basOpeReg
    ''' <summary>
    ''' Creates the subkey if needed and stores the value as a string. It returns True or False
    ''' boxed as Object, because no return type is declared.
    ''' </summary>
    Function SetRegValue(ByVal strSubKey As String, ByVal strName As String, ByVal strValue As String)
        Dim ioKey As RegistryKey
        Try
            ioKey = Registry.CurrentUser.CreateSubKey(strSubKey)
            ioKey.SetValue(strName, strValue)
            ioKey.Close()
            SetRegValue = True
        Catch inException As System.Exception
            SetRegValue = False
        End Try
    End Function
    ''' <summary>
    ''' Same as SetRegValue, but stores srcData as a DWORD value.
    ''' </summary>
    Function SetRegWORD(ByVal strSubKey As String, _
                    ByVal strName As String, _
                    ByVal srcData As Integer) As Object
        Dim ioKey As Microsoft.Win32.RegistryKey
        Try
            ioKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(strSubKey)
            ioKey.SetValue(strName, srcData, RegistryValueKind.DWord)
            ioKey.Close()
            SetRegWORD = True
        Catch inException As System.Exception
            SetRegWORD = False
        End Try
    End Function
    ''' <summary>
    ''' A missing subkey makes OpenSubKey return Nothing, so GetValue throws and the result is "". A
    ''' missing name inside an existing key yields Nothing instead.
    ''' </summary>
    Function GetRegValue(ByVal strSubKey As String, ByVal strName As String) As String
        Dim ioKey As RegistryKey
        Try
            ioKey = Registry.CurrentUser.OpenSubKey(strSubKey)
            GetRegValue = ioKey.GetValue(strName)
            ioKey.Close()
        Catch inException As System.Exception
            GetRegValue = ""
        End Try
    End Function
    ''' <summary>
    ''' A missing key, a missing name, or a value that cannot convert to Integer all yield 0. The
    ''' catch block closes the key if it was opened.
    ''' </summary>
    Function GetRegWORD(ByVal strSubKey As String, _
                            ByVal strName As String) As Integer
        Dim ioKey As Microsoft.Win32.RegistryKey
        Try
            ioKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(strSubKey)
            GetRegWORD = ioKey.GetValue(strName)
            ioKey.Close()
        Catch inException As System.Exception
            If ioKey IsNot Nothing Then ioKey.Close()
            GetRegWORD = 0
        End Try
    End Function

End Module
