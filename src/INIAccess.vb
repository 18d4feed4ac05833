Imports System.Runtime.InteropServices


''' <summary>
''' Thin wrappers over the Win32 profile-string functions used for the settings file.
''' </summary>
Module INIAccess

#Region "Code for WritePrivateProfileString and GetPrivateProfileString from kernel32 DLL"

    ' ### Code for WritePrivateProfileString and GetPrivateProfileString from kernel32 DLL.

    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (<MarshalAs(UnmanagedType.VBByRefStr)> ByVal lpApplicationName As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByVal lpString As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' VBByRefStr lets the native function write into the String passed in. The caller must
    ''' therefore pass a string already sized as the buffer.
    ''' </summary>
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (<MarshalAs(UnmanagedType.VBByRefStr)> ByVal lpApplicationName As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByVal lpDefault As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByVal lpReturnedString As String, ByVal nSize As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByVal lpFileName As String) As Integer

#End Region

#Region "Read Function for INI Access"

    ''' <summary>
    ''' If the key is missing, the default value is returned. With KeyName Nothing, the result is
    ''' all key names in the section, separated by null characters.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, _
                    ByVal KeyName As String, _
                    ByVal DefaultValue As String) As String

        Dim vRtn As String ' ### Return value

        ' ### Zero Length String
        Dim ZLS As String = Space$(1024)

        ' ### Read the full section if KeyName is Nothing
        Dim charCount As Integer = _
                GetPrivateProfileString(SectionName, KeyName, DefaultValue, ZLS, ZLS.Length, INIPath)
        ' charCount excludes the terminating null. The buffer is 1024 characters, so longer values
        ' come back truncated.
        If charCount > 0 Then
            vRtn = ZLS.Substring(0, charCount)
        Else
            ' This is reached only when nothing was copied, for example a missing key with an
            ' empty default.
            vRtn = ""
        End If

        INIRead = vRtn
    End Function

    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, _
                            ByVal KeyName As String) As String

        ' ### Read the full section if KeyName is Nothing
        ' ### Set DefaultValue to ""
        ' ### if you want to pass only 3 parameters.

        INIRead = INIRead(INIPath, SectionName, KeyName, "")
    End Function

    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String) As String

        ' ### Read the full section
        ' ### Set DefaultValue to ""
        ' ### if you want to pass only 2 parameters.

        INIRead = INIRead(INIPath, SectionName, Nothing, "")
    End Function

    ''' <summary>
    ''' With SectionName Nothing as well, the result lists every section name, separated by null
    ''' characters.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String) As String

        ' ### Set DefaultValue to ""
        ' ### if you want to pass only the INIPath parameter.

        INIRead = INIRead(INIPath, Nothing, Nothing, "")
    End Function

#End Region

#Region "Write, Delete, Delete Complete Function for INI Access"

    ''' <summary>
    ''' The file, section and key are created if they do not exist. The API result is discarded, so
    ''' a failed write raises nothing.
    ''' </summary>
    Public Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, _
                        ByVal KeyName As String, ByVal TheValue As String)

        ' ### Writes the key

        WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)

    End Sub

    ''' <summary>
    ''' Passing Nothing as the value removes the key.
    ''' </summary>
    Public Sub INIDelete(ByVal INIPath As String, ByVal SectionName As String, _
                         ByVal KeyName As String)

        ' ### Deletes the key

        WritePrivateProfileString(SectionName, KeyName, Nothing, INIPath)

    End Sub

    ''' <summary>
    ''' Passing Nothing as the key removes the whole section.
    ''' </summary>
    Public Sub INIDelete(ByVal INIPath As String, ByVal SectionName As String)

        ' ### Deletes the Section and all underlying keys

        WritePrivateProfileString(SectionName, Nothing, Nothing, INIPath)

    End Sub

#End Region

End Module
