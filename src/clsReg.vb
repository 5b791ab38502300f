Imports Microsoft.Win32
''' <summary>
''' Writes and reads a SELRERA entry under HKEY_LOCAL_MACHINE\Software that stores the serial number
''' of drive C.
''' </summary>
Public Class clsReg
    Public Function CheckReg() As Boolean
        Dim objReg As RegistryKey
        Dim strNames As String()
        objReg = Registry.LocalMachine.OpenSubKey("Software", True)
        strNames = objReg.GetSubKeyNames
        Dim i As Integer
        For i = 0 To strNames.Length - 1
            ' Any subkey named SELRERA counts, in any letter case; its stored value is not
            ' compared here.
            If strNames(i).ToString.Equals("SELRERA", StringComparison.OrdinalIgnoreCase) Then
                CheckReg = True
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Creates or opens the SELRERA subkey, stores the current drive serial under a value of the
    ''' same name, then shows a message box.
    ''' </summary>
    Public Sub CreateReg()
        Dim objReg, temp As RegistryKey
        objReg = Registry.LocalMachine.OpenSubKey("Software", True)
        temp = objReg.CreateSubKey("SELRERA")
        temp.SetValue("SELRERA", GetDriveSerial())
        MsgBox("医療用自動翻訳モデルシステムの登録完了しました。")
    End Sub

    Public Function ReadReg() As String
        Dim objReg, temp As RegistryKey
        objReg = Registry.LocalMachine.OpenSubKey("Software", True)
        ' temp is Nothing when the subkey does not exist, so CheckReg should return True before
        ' this is called.
        temp = objReg.OpenSubKey("SELRERA")
        Return temp.GetValue("SELRERA")
    End Function
    ''' <summary>
    ''' Uses the late-bound Scripting.FileSystemObject COM object: the absolute path of C:\ is
    ''' reduced to its drive name, that drive is fetched, and its volume serial number is returned
    ''' as text.
    ''' </summary>
    Public Function GetDriveSerial() As String
        Dim fso As Object
        Dim objDrive As Object, strDriveLetter As String
        fso = CreateObject("Scripting.FileSystemObject")
        strDriveLetter = "C:\"
        objDrive = fso.GetDrive(fso.GetDriveName(fso.GetAbsolutePathName(strDriveLetter)))
        Return objDrive.SerialNumber.ToString
    End Function
End Class
