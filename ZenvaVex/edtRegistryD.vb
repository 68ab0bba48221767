''' <summary>
''' Reads, writes and deletes keys and values under the current user's registry hive
''' (HKEY_CURRENT_USER), with every path taken relative to that root. Each method is independent and
''' shares no state; it opens, creates or deletes the key it needs and closes it before returning.
''' Any exception is caught inside the method, which then returns a default (False, 0 or Nothing)
''' and shows the message in a critical message box only when blnShowError is True. Callers
''' therefore tell success from failure only by that return value, never by an exception.
''' </summary>
Public Class edtRegistryD
    Public Function gfnc_blnDelRegistrySubKey(ByVal strSubKey As String, Optional ByVal blnShowError As Boolean = False) As Boolean
        Dim blnRet As Boolean = False
        Try
            With Microsoft.Win32.Registry.CurrentUser
                ' DeleteSubKey throws when the key does not exist or still has subkeys, so either
                ' case returns False and nothing is removed.
                .DeleteSubKey(strSubKey)
            End With
            blnRet = True
        Catch ex As Exception
            If blnShowError = True Then MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
        Return blnRet
    End Function

    Public Function gfnc_blnDelRegistrySubKeyAll(ByVal strSubKey As String, Optional ByVal blnShowError As Boolean = False) As Boolean
        Dim blnRet As Boolean = False
        Try
            With Microsoft.Win32.Registry.CurrentUser
                ' Removes the key together with every subkey and value beneath it; a missing key
                ' throws and returns False.
                .DeleteSubKeyTree(strSubKey)
            End With
            blnRet = True
        Catch ex As Exception
            If blnShowError = True Then MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
        Return blnRet
    End Function

    Public Function gfnc_blnDelRegistryValue(ByVal strSubKey As String, ByVal strKey As String, Optional ByVal blnShowError As Boolean = False) As Boolean
        Dim blnRet As Boolean = False
        Try
            With Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey returns Nothing for a missing key, and the DeleteValue call on it
                ' then throws, so the method returns False. Using on Nothing disposes nothing. A
                ' missing value name also throws and returns False.
                Using RegKey As Microsoft.Win32.RegistryKey = .OpenSubKey(strSubKey, True)
                    RegKey.DeleteValue(strKey)
                End Using
            End With
            blnRet = True
        Catch ex As Exception
            If blnShowError = True Then MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
        Return blnRet
    End Function

    Public Function gfnc_blnSetRegistry(ByVal strSubKey As String, ByVal strKey As String, ByVal strValue() As String, Optional ByVal blnShowError As Boolean = False) As Boolean
        Dim blnRet As Boolean = False
        Try
            With Microsoft.Win32.Registry.CurrentUser
                ' CreateSubKey opens the key for writing, creating it and any missing parent keys
                ' first, so writes never fail just because the path is new.
                Dim RegKey As Microsoft.Win32.RegistryKey = .CreateSubKey(strSubKey)
                ' A String array is stored as a multi-string value, which gfnc_strRegistrys reads
                ' back as an array.
                RegKey.SetValue(strKey, strValue)
                RegKey.Close()
            End With
            blnRet = True
        Catch ex As Exception
            If blnShowError = True Then MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
        Return blnRet
    End Function

    Public Function gfnc_blnSetRegistry(ByVal strSubKey As String, ByVal strKey As String, ByVal strValue As String, Optional ByVal blnShowError As Boolean = False) As Boolean
        Dim blnRet As Boolean = False
        Try
            With Microsoft.Win32.Registry.CurrentUser
                Dim RegKey As Microsoft.Win32.RegistryKey = .CreateSubKey(strSubKey)
                ' A String is stored as a string value, overwriting any existing value of that
                ' name whatever its kind.
                RegKey.SetValue(strKey, strValue)
                RegKey.Close()
            End With
            blnRet = True
        Catch ex As Exception
            If blnShowError = True Then MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
        Return blnRet
    End Function

    Public Function gfnc_blnSetRegistry(ByVal strSubKey As String, ByVal strKey As String, ByVal intValue As Integer, Optional ByVal blnShowError As Boolean = False) As Boolean
        Dim blnRet As Boolean = False
        Try
            With Microsoft.Win32.Registry.CurrentUser
                Dim RegKey As Microsoft.Win32.RegistryKey = .CreateSubKey(strSubKey)
                ' An Integer is stored as a DWORD value, which gfnc_intRegistry reads back
                ' directly.
                RegKey.SetValue(strKey, intValue)
                RegKey.Close()
            End With
            blnRet = True
        Catch ex As Exception
            If blnShowError = True Then MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
        Return blnRet
    End Function

    Public Function gfnc_blnSetRegistry(ByVal strSubKey As String, ByVal strKey As String, ByVal bytValue As Byte, Optional ByVal blnShowError As Boolean = False) As Boolean
        Dim blnRet As Boolean = False
        Try
            With Microsoft.Win32.Registry.CurrentUser
                Dim RegKey As Microsoft.Win32.RegistryKey = .CreateSubKey(strSubKey)
                ' SetValue gets this Byte as Object. It is not an Integer, String, String array or
                ' Byte array, so it is stored as its text, for example 5 becomes the string "5".
                RegKey.SetValue(strKey, bytValue)
                RegKey.Close()
            End With
            blnRet = True
        Catch ex As Exception
            If blnShowError = True Then MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
        Return blnRet
    End Function

    Public Function gfnc_intRegistry(ByVal strSubKey As String, ByVal strKey As String, Optional ByVal blnShowError As Boolean = False) As Integer
        Dim intRet As Integer = 0
        Try
            With Microsoft.Win32.Registry.CurrentUser
                Dim RegKey As Microsoft.Win32.RegistryKey = .OpenSubKey(strSubKey, False)
                ' A missing key leaves the result at 0 without raising an error, so the message
                ' box never appears in that case.
                If Not RegKey Is Nothing Then
                    Using RegKey
                        ' GetValue returns Nothing for a missing value, and CInt(Nothing) gives 0.
                        ' A stored string "12" converts to 12, while non-numeric text such as
                        ' "abc" throws and leaves 0.
                        intRet = CInt(RegKey.GetValue(strKey))
                    End Using
                End If
            End With
        Catch ex As Exception
            If blnShowError = True Then
                MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
            End If
        End Try
        Return intRet
    End Function

    Public Function gfnc_strRegistry(ByVal strSubKey As String, ByVal strKey As String, Optional ByVal blnShowError As Boolean = False) As String
        Dim strRet As String = Nothing
        Try
            With Microsoft.Win32.Registry.CurrentUser
                Dim RegKey As Microsoft.Win32.RegistryKey = .OpenSubKey(strSubKey, False)
                If Not RegKey Is Nothing Then
                    Using RegKey
                        ' DirectCast does not convert between types. A DWORD value (a boxed
                        ' Integer) throws here, so the method returns Nothing rather than its
                        ' digits. A missing key or value also returns Nothing.
                        strRet = DirectCast(RegKey.GetValue(strKey), String)
                    End Using
                End If
            End With
        Catch ex As Exception
            If blnShowError = True Then MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
        Return strRet
    End Function

    Public Function gfnc_strRegistrys(ByVal strSubKey As String, ByVal strKey As String, Optional ByVal blnShowError As Boolean = False) As String()
        Dim strRet() As String = Nothing
        Try
            With Microsoft.Win32.Registry.CurrentUser
                Dim RegKey As Microsoft.Win32.RegistryKey = .OpenSubKey(strSubKey, False)
                If Not RegKey Is Nothing Then
                    Using RegKey
                        ' Only a multi-string value casts to String(). A single string value
                        ' throws and yields Nothing.
                        strRet = DirectCast(RegKey.GetValue(strKey), String())
                    End Using
                End If
            End With
        Catch ex As Exception
            If blnShowError = True Then MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
        Return strRet
    End Function

    Public Function gfnc_bytRegistry(ByVal strSubKey As String, ByVal strKey As String, Optional ByVal blnShowError As Boolean = False) As Byte()
        Dim bytRet() As Byte = Nothing
        Try
            With Microsoft.Win32.Registry.CurrentUser
                Dim RegKey As Microsoft.Win32.RegistryKey = .OpenSubKey(strSubKey, False)
                If Not RegKey Is Nothing Then
                    Using RegKey
                        ' Only a binary value casts to Byte(). String values, including ones
                        ' written by the Byte overload of gfnc_blnSetRegistry, throw and yield
                        ' Nothing.
                        bytRet = DirectCast(RegKey.GetValue(strKey), Byte())
                    End Using
                End If
            End With
        Catch ex As Exception
            If blnShowError = True Then MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
        Return bytRet
    End Function

    Public Function gfnc_strRegistryKeys(ByVal strSubKey As String, Optional ByVal blnShowError As Boolean = False) As String()
        Dim strRet() As String = Nothing
        Try
            With Microsoft.Win32.Registry.CurrentUser
                Dim RegKey As Microsoft.Win32.RegistryKey = .OpenSubKey(strSubKey, False)
                ' A missing key makes RegKey Nothing, so this throws and the method returns
                ' Nothing. An existing key without subkeys returns an empty array instead, which
                ' lets callers tell the two cases apart.
                strRet = RegKey.GetSubKeyNames()
                RegKey.Close()
            End With
        Catch ex As Exception
            If blnShowError = True Then MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
        Return strRet
    End Function

End Class
