' Stand-in for the mail server's configuration module. The configuration folder is the one named by
' the environment variable CYLATIA_CONFIG_DIR; every stand-in keeps its data files there.
Namespace CylaTia.Administration

    Public Module modConfig

        Public Function GetMailConfigDirectory(ByVal Host As String) As String
            Return Environment.GetEnvironmentVariable("CYLATIA_CONFIG_DIR")
        End Function

        Public Function GetProcessorCount(ByVal Physical As Boolean) As Integer
            Return Environment.ProcessorCount
        End Function
    End Module
End Namespace
