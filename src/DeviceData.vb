' Holds the details recorded for one device and reads them back from an XML file whose root
' element is Device. Callers either pass a file path to LoadFromDisk, or pass a postoffice,
' mailbox and device id to LoadByIdentity, which builds the path and then calls LoadFromDisk.
' Every load failure is shown in a message box and returns Nothing instead of throwing.
' GetNamedProperties turns a loaded instance into labelled pairs.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO

<XmlRoot("Device")> _
Public Class DeviceData
    ''' <summary>
    ''' Each public field maps to a child element of the same name, and an element missing from the
    ''' file leaves its field Nothing.
    ''' </summary>
    Public Host As String

    Public UserAgent As String
    Public DeviceId As String
    Public DeviceType As String
    Public ClientVersion As String

    ''' <summary>
    ''' XmlSerializer needs this public parameterless constructor to create instances.
    ''' </summary>
    Public Sub New()
    End Sub

    Private Sub New(ByVal DeviceFileName As String)
        LoadFromDisk(DeviceFileName)
    End Sub

    Private Sub New(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String)
        LoadByIdentity(Postoffice, Mailbox, DeviceId)
    End Sub

    Public Shared Function LoadFromDisk(ByVal FilePath As String) As DeviceData
        Dim OutputData As DeviceData = Nothing

        ' A missing file means the details were never recorded, so the message is informational
        ' rather than an error.
        If System.IO.File.Exists(FilePath) = True Then
            Dim Serializer As New XmlSerializer(GetType(DeviceData))
            ' Read ActiveSync Device data from the file
            Try
                Dim Reader As System.IO.StreamReader = New System.IO.StreamReader(FilePath)
                ' The inner Try separates malformed XML from failures to open the file, and its
                ' Finally closes the reader either way.
                Try
                    OutputData = CType(Serializer.Deserialize(Reader), DeviceData)
                Catch ex As Exception
                    MessageBox.Show("Unable to load Device Details. Deserialize failed: " + ex.Message)
                Finally
                    Reader.Close()
                End Try
            Catch ex As Exception
                MessageBox.Show("Unable to load Device Details. Load from file failed: " + ex.Message)
            End Try

        Else
            MessageBox.Show("Details have not been recorded for this device.", _
                            "Details Unavailable", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)

        End If

        Return OutputData
    End Function

    Public Shared Function LoadByIdentity(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String) As DeviceData
        Dim DeviceDetailsFile As System.IO.FileInfo = GetDeviceDetailsFile(Postoffice, Mailbox, DeviceId)

        ' Load from disk
        Return LoadFromDisk(DeviceDetailsFile.FullName)
    End Function

    Private Shared Function GetDeviceDetailsFile(ByVal Postoffice As String, ByVal Mailbox As String, ByVal DeviceId As String) As System.IO.FileInfo
        Dim DeviceRoot As String = DeviceManagement.GetDeviceSyncRootPath(Postoffice, Mailbox, DeviceId)
        ' The file lies in a folder named after the device id, e.g. root\ABC123\_Device.xml.
        DeviceRoot = System.IO.Path.Combine(DeviceRoot, DeviceId)
        Return New System.IO.FileInfo(System.IO.Path.Combine(DeviceRoot, "_Device.xml"))
    End Function

    Public Function GetNamedProperties() As List(Of NamedProperty)
        ' Labels and order are fixed, and a Nothing field still adds an entry.
        Dim Properties As New List(Of NamedProperty)
        Properties.Add(New NamedProperty("Device Id", Me.DeviceId))
        Properties.Add(New NamedProperty("User Agent", Me.UserAgent))
        Properties.Add(New NamedProperty("Device Type", Me.DeviceType))
        Properties.Add(New NamedProperty("Host", Me.Host))
        Properties.Add(New NamedProperty("Client Version", Me.ClientVersion))
        Return Properties
    End Function

End Class
