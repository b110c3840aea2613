' Stand-in for the Microsoft DNS server: answers SRV questions on 127.0.0.1 port 53 from
' SrvRecords.txt in the configuration folder named by CYLATIA_CONFIG_DIR, until it is stopped.
Module Program
    Sub Main()
        CylaTia.Platform.DnsServerStandIn.Start(System.Net.IPAddress.Loopback, 53)
        System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite)
    End Sub
End Module
