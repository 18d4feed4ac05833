''' <summary>
''' Thin wrappers over the Win32 profile-string functions used for the settings file.
''' </summary>
Module INIAccess

#Region "Read Function for INI Access"

    ''' <summary>
    ''' If the key is missing, the default value is returned.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, _
                    ByVal KeyName As String, _
                    ByVal DefaultValue As String) As String

        Dim vRtn As String ' ### Return value

        ' ### Buffer for the value read
        Dim strBuffer As String = Space$(1024)

        Dim charCount As Integer = _
                GetPrivateProfileString(SectionName, KeyName, DefaultValue, strBuffer, strBuffer.Length, INIPath)
        ' charCount excludes the terminating null. The buffer is 1024 characters, so longer values
        ' come back truncated.
        If charCount > 0 Then
            vRtn = strBuffer.Substring(0, charCount)
        Else
            ' This is reached only when nothing was copied, for example a missing key with an
            ' empty default.
            vRtn = ""
        End If

        INIRead = vRtn
    End Function

    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, _
                            ByVal KeyName As String) As String

        ' ### Set DefaultValue to ""
        ' ### if you want to pass only 3 parameters.

        INIRead = INIRead(INIPath, SectionName, KeyName, "")
    End Function

    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String) As String

        ' ### Set DefaultValue to ""
        ' ### if you want to pass only 2 parameters.

        INIRead = INIRead(INIPath, SectionName, Nothing, "")
    End Function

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

    Public Sub INIDelete(ByVal INIPath As String, ByVal SectionName As String, _
                         ByVal KeyName As String)

        WritePrivateProfileString(SectionName, KeyName, Nothing, INIPath)

    End Sub

    Public Sub INIDelete(ByVal INIPath As String, ByVal SectionName As String)

        WritePrivateProfileString(SectionName, Nothing, Nothing, INIPath)

    End Sub

#End Region

End Module
