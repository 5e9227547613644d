' Reads, writes and deletes named values under
' HKEY_CURRENT_USER\SOFTWARE\EVRIZA\HTTP_File_Explorer\<Folder>, walking down one key level at a
' time. SetRegVal creates any missing level on the way down. The read and delete methods stop at
' the first missing level and return a fallback or do nothing. Failures inside the Try blocks are
' reported to the user with MsgBox instead of being thrown. Only SetRegVal and DelRegValue open
' keys for writing.
Imports Microsoft.Win32, System.Net, System.Text.UTF8Encoding, System.Text.ASCIIEncoding, System.IO

Public Class gFunctions

#Region " Registry Functions "
    Public Shared Sub SetRegVal(ByVal Folder As String, ByVal KeyName As String, ByVal KeyValue As String)
        Dim SF, EVRIZA, FolderKey, HFE As Microsoft.Win32.RegistryKey

        ' Opened writable because CreateSubKey below needs write access to the parent key.
        SF = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE", True)

        'if the EVRIZA folder doesn't exist - create it.
        If SF.OpenSubKey("EVRIZA") Is Nothing Then
            Try
                SF.CreateSubKey("EVRIZA")
            Catch ex As Exception
                MsgBox("Could not create registry folder: EVRIZA in HKEY_CURRENT_USER\SOFTWARE registry. You may not have permissions to access the registry." & vbCrLf & ex.Message)
                Exit Sub
            End Try
        End If
        ' The existence check opened the key read-only, so it is reopened writable to allow
        ' creating the next level.
        EVRIZA = SF.OpenSubKey("EVRIZA", True)

        'if the EVRIZA subfolder HTTP_File_Explorer doesn't exist - create it.
        If EVRIZA.OpenSubKey("HTTP_File_Explorer") Is Nothing Then
            Try
                EVRIZA.CreateSubKey("HTTP_File_Explorer")
            Catch ex As Exception
                MsgBox("Could not create registry folder: HTTP_File_Explorer in HKEY_CURRENT_USER\SOFTWARE\EVRIZA registry. You may not have permissions to access the registry." & vbCrLf & ex.Message)
                Exit Sub
            End Try
        End If
        HFE = EVRIZA.OpenSubKey("HTTP_File_Explorer", True)

        'if the subfolder doesn't exist - create it.
        If HFE.OpenSubKey(Folder) Is Nothing Then
            Try
                HFE.CreateSubKey(Folder)
            Catch ex As Exception
                MsgBox("Could not create registry folder: " & Folder & " in HKEY_CURRENT_USER\SOFTWARE\EVRIZA\HTTP_File_Explorer registry. You may not have permissions to access the registry." & vbCrLf & ex.Message)
                Exit Sub
            End Try
        End If
        ' Writable access is required for SetValue.
        FolderKey = HFE.OpenSubKey(Folder, True)

        'set the key value
        Try
            ' Passing a String stores a string value, and an existing value of the same name is
            ' overwritten.
            FolderKey.SetValue(KeyName, KeyValue)
        Catch ex As Exception
            MsgBox("Could not create registry value: " & KeyName & " in HKEY_CURRENT_USER\SOFTWARE\EVRIZA\HTTP_File_Explorer\" & Folder & " registry. You may not have permissions to access the registry." & vbCrLf & ex.Message)
            Exit Sub
        End Try

        FolderKey.Close()
        HFE.Close()
        EVRIZA.Close()
        SF.Close()
    End Sub

    Public Shared Function GetRegValueNames(ByVal Folder As String) As String()
        Dim SF, EVRIZA, FolderKey, HFE As Microsoft.Win32.RegistryKey

        'returns an empty value if the folder doesn't exist
        SF = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE")
        ' Each missing level returns Nothing. A caller gets the same result when GetValueNames
        ' fails in the Try below, because the Catch falls through without a Return.
        If SF.OpenSubKey("EVRIZA") Is Nothing Then
            Return Nothing
        Else
            EVRIZA = SF.OpenSubKey("EVRIZA")
        End If

        'returns an empty value if the subfolder HTTP_File_Explorer doesn't exist
        If EVRIZA.OpenSubKey("HTTP_File_Explorer") Is Nothing Then
            Return Nothing
        Else
            HFE = EVRIZA.OpenSubKey("HTTP_File_Explorer")
        End If

        'returns an empty value: if the subfolder doesn't exist
        If HFE.OpenSubKey(Folder) Is Nothing Then
            Return Nothing
        Else
            FolderKey = HFE.OpenSubKey(Folder)
        End If

        'get the key value
        Try
            ' A folder with no values yields an empty array, not Nothing; LoadFavorites then loops
            ' 0 To -1 and adds nothing.
            Return FolderKey.GetValueNames
        Catch ex As Exception
            MsgBox("Could not return registry value names for folder: HKEY_CURRENT_USER\SOFTWARE\EVRIZA\HTTP_File_Explorer\" & Folder & " registry. You may not have permissions to access the registry." & vbCrLf & ex.Message)
        End Try
    End Function

    Public Shared Function GetRegValue(ByVal Folder As String, ByVal KeyName As String, Optional ByVal DefaultValue As Object = Nothing) As Object
        Dim SF, EVRIZA, FolderKey, HFE As Microsoft.Win32.RegistryKey

        'returns the default value if the folder doesn't exist
        SF = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE")
        ' Example: GetRegValue("Favorites", "x", 5) with no EVRIZA key returns 5, and the same
        ' happens at each deeper missing level.
        If SF.OpenSubKey("EVRIZA") Is Nothing Then
            Return DefaultValue
        Else
            EVRIZA = SF.OpenSubKey("EVRIZA")
        End If

        'returns the default value if the subfolder HTTP_File_Explorer doesn't exist
        If EVRIZA.OpenSubKey("HTTP_File_Explorer") Is Nothing Then
            Return DefaultValue
        Else
            HFE = EVRIZA.OpenSubKey("HTTP_File_Explorer")
        End If

        'returns the default value if the subfolder doesn't exist
        If HFE.OpenSubKey(Folder) Is Nothing Then
            Return DefaultValue
        Else
            FolderKey = HFE.OpenSubKey(Folder)
        End If

        'get the key value
        Try
            ' GetValue also returns DefaultValue when KeyName is absent; only an exception makes
            ' the function return Nothing instead.
            Return FolderKey.GetValue(KeyName, DefaultValue)
        Catch ex As Exception
            MsgBox("Could not return registry value for folder: HKEY_CURRENT_USER\SOFTWARE\EVRIZA\HTTP_File_Explorer\" & Folder & " registry. You may not have permissions to access the registry." & vbCrLf & ex.Message)
        End Try

    End Function

    Public Shared Sub DelRegValue(ByVal Folder As String, ByVal KeyName As String)
        Dim SF, EVRIZA, FolderKey, HFE As Microsoft.Win32.RegistryKey

        'if the key doesn't exist - do nothing
        SF = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
        If SF.OpenSubKey("EVRIZA") Is Nothing Then
            ' When the path is absent there is nothing to delete, so no message is shown, unlike a
            ' missing value in an existing folder.
            Exit Sub
        Else
            EVRIZA = SF.OpenSubKey("EVRIZA", True)
        End If

        'if the key doesn't exist - do nothing
        If EVRIZA.OpenSubKey("HTTP_File_Explorer") Is Nothing Then
            Exit Sub
        Else
            HFE = EVRIZA.OpenSubKey("HTTP_File_Explorer", True)
        End If

        'if the key doesn't exist - do nothing
        If HFE.OpenSubKey(Folder) Is Nothing Then
            Exit Sub
        Else
            FolderKey = HFE.OpenSubKey(Folder, True)
        End If

        'delete the key value
        Try
            ' This overload throws when KeyName is not present, so deleting a missing name shows
            ' the message box rather than passing silently.
            FolderKey.DeleteValue(KeyName)
        Catch ex As Exception
            MsgBox("Could not delete registry value in folder: HKEY_CURRENT_USER\SOFTWARE\EVRIZA\HTTP_File_Explorer\" & Folder & " registry. You may not have permissions to access the registry." & vbCrLf & ex.Message)
            Exit Sub
        End Try

        ' Keys are closed innermost first, the reverse of the order they were opened.
        FolderKey.Close()
        HFE.Close()
        EVRIZA.Close()
        SF.Close()
    End Sub
#End Region

End Class
