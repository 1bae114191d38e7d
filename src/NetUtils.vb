Imports System.Net.NetworkInformation

Public Class NetUtils

    ''' <summary>
    ''' True when this machine is on a network: an interface other than loopback is up.
    ''' </summary>
    Public ReadOnly Property InternetConnected() As Boolean
        Get
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                If nic.OperationalStatus = OperationalStatus.Up AndAlso nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then Return True
            Next
            Return False
        End Get
    End Property

End Class
