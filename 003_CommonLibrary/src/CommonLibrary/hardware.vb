Imports System.Net.NetworkInformation

Namespace CommonLibrary

    ''' <summary>
    ''' ハードウェア情報
    ''' </summary>
    Public Class hardware

        ''' <summary>最初の物理ネットワークアダプタのMACアドレス (6バイト、無ければ全て0)</summary>
        Public Shared Function GetMacAddresses() As Byte()
            Try
                For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                    ' Only loopback and tunnel adapters are skipped; other types, such as
                    ' wireless, are still accepted.
                    If nic.NetworkInterfaceType = NetworkInterfaceType.Loopback OrElse nic.NetworkInterfaceType = NetworkInterfaceType.Tunnel Then
                        Continue For
                    End If
                    Dim mac As Byte() = nic.GetPhysicalAddress().GetAddressBytes()
                    ' An adapter needs exactly six bytes with at least one non-zero byte; empty or
                    ' all-zero addresses move on to the next adapter.
                    If mac.Length = 6 AndAlso mac.Any(Function(b) b <> 0) Then
                        Return mac
                    End If
                Next
            Catch ex As NetworkInformationException
            End Try
            ' This is also reached when listing adapters throws NetworkInformationException.
            Return New Byte(5) {}
        End Function

    End Class

End Namespace
