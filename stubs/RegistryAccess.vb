' Stand-in for the mail server's registry helper (CylaTia.Administration.Registry). It hands on to
' Microsoft.Win32.Registry; under Mono the registry is kept in files, which MONO_REGISTRY_PATH moves.
' Host names another machine in the real helper; this stand-in reads the local machine only.
Imports Microsoft.Win32

Namespace CylaTia.Administration.Registry

    Public Class RegistryAccess

        Public Shared Function GetRegistryLong(ByVal Key As String, ByVal Value As String, ByVal [Default] As Long, ByVal Host As String) As Long
            Dim Data As Object = ReadValue(Key, Value)
            If Data Is Nothing Then Return [Default]
            Return CLng(Data)
        End Function

        Public Shared Function GetRegistryString(ByVal Key As String, ByVal Value As String, ByVal [Default] As String, ByVal Host As String) As String
            Dim Data As Object = ReadValue(Key, Value)
            If Data Is Nothing Then Return [Default]
            Return CStr(Data)
        End Function

        Public Shared Sub SetRegistryLong(ByVal Key As String, ByVal Value As String, ByVal Data As Long, ByVal Hive As Integer)
            WriteValue(Key, Value, CInt(Data), RegistryValueKind.DWord, Hive)
        End Sub

        Public Shared Sub SetRegistryString(ByVal Key As String, ByVal Value As String, ByVal Data As String, ByVal Hive As Integer)
            WriteValue(Key, Value, Data, RegistryValueKind.String, Hive)
        End Sub

        ' Reads come from HKEY_LOCAL_MACHINE; a missing key or value gives Nothing.
        Private Shared Function ReadValue(ByVal Key As String, ByVal Value As String) As Object
            Using SubKey As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Key)
                If SubKey Is Nothing Then Return Nothing
                Return SubKey.GetValue(Value)
            End Using
        End Function

        ' Hive is the Win32 handle value, &H80000002 for HKEY_LOCAL_MACHINE.
        Private Shared Sub WriteValue(ByVal Key As String, ByVal Value As String, ByVal Data As Object, ByVal Kind As RegistryValueKind, ByVal Hive As Integer)
            Using BaseKey As RegistryKey = RegistryKey.OpenBaseKey(CType(Hive, RegistryHive), RegistryView.Default)
                Using SubKey As RegistryKey = BaseKey.CreateSubKey(Key)
                    SubKey.SetValue(Value, Data, Kind)
                End Using
            End Using
        End Sub
    End Class
End Namespace
