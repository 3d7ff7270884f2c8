' Lists the network interfaces the system reports, shows a text report for the one the user picks,
' and then shows how much it sent and received between timer ticks. The adapters are captured once
' into a shared array. A selection matches an entry by description, writes the report, stores the
' current byte counters and starts the timer. Each tick reads the counters again, shows the
' difference from the stored values, and stores the new values.
Imports System.Net.NetworkInformation
Public Class Form2
    ''' <summary>
    ''' Description of the adapter the timer watches, set only after its report was written without
    ''' error.
    ''' </summary>
    Dim CurrentNet As String
    ''' <summary>
    ''' Byte counters from the previous reading, so each tick can show only the change since then.
    ''' </summary>
    Dim lastUp As Long
    Dim lastDown As Long

    ''' <summary>
    ''' Shared loop variable for every For Each here, so after a loop it holds the last adapter
    ''' iterated, not the matched one.
    ''' </summary>
    Dim adapter As NetworkInterface
    ''' <summary>
    ''' Snapshot taken at load; adapters that appear later are not in the list or the array.
    ''' </summary>
    Dim adapters() As NetworkInterface
    Public Sub DisplayDnsConfiguration()

        ' Items are not cleared first, so calling this again would add each description a second
        ' time.
        adapters = NetworkInterface.GetAllNetworkInterfaces()
        For Each adapter In adapters
            lstNetworks.Items.Add(adapter.Description)
        Next
    End Sub
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DisplayDnsConfiguration()

    End Sub

    Private Sub lstNetworks_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstNetworks.SelectedIndexChanged
        ' Clearing first lets the check after the loop tell whether any report was written.
        txtNetInfo.Text = ""
        For Each adapter In adapters

            'use "Properties" class to get the informations
            Dim properties As IPInterfaceProperties = adapter.GetIPProperties()

            ' Matching is by description text; if two adapters share one, both reports are
            ' appended and the last sets CurrentNet.
            If adapter.Description = lstNetworks.Text Then
                ' The report is one expression, so indexing the first gateway or DHCP address
                ' throws when that list is empty, and nothing for this adapter is written.
                Try
                    ' Speed is in bits per second, so 100000000 shows as 100 MBit/s; 5242880 bytes
                    ' shows as 5.000 MB.
                    txtNetInfo.Text &= adapter.Description & vbNewLine & _
                        "----->DEVICE INFORMATIONS<----- " & vbNewLine & _
                        "-->Type........................ : " & adapter.Name & vbNewLine & _
                        "-->Speed....................... : " & adapter.Speed / 1000000 & " MBit/s" & vbNewLine & _
                        "-->DNS suffix.................. : " & properties.DnsSuffix & vbNewLine & _
                        "-->Gateway Adress.............. : " & properties.GatewayAddresses(0).Address.ToString() & vbNewLine & _
                        "-->DHCP Server Adress.......... : " & properties.DhcpServerAddresses(0).ToString() & vbNewLine & _
                        "-->DNS enabled ................ : " & properties.IsDnsEnabled & vbNewLine & _
                        "-->Dynamically configured DNS . : " & properties.IsDynamicDnsEnabled & vbNewLine & _
                        "-->Receive Only................ : " & adapter.IsReceiveOnly & vbNewLine & _
                        "-->HashCode.................... : " & adapter.GetHashCode.ToString & vbNewLine & _
                        "-->ID.......................... : " & adapter.Id & vbNewLine & _
                        "---->CONNECTION INFORMATIONS<-- " & vbNewLine & _
                        "-->Bytes Send.................. : " & adapter.GetIPv4Statistics.BytesSent & "(" & (FormatNumber(adapter.GetIPv4Statistics.BytesSent / 1024 / 1024, 3)) & " MB)" & vbNewLine & _
                        "-->Bytes Received.............. : " & adapter.GetIPv4Statistics.BytesReceived & "(" & (FormatNumber(adapter.GetIPv4Statistics.BytesReceived / 1024 / 1024, 3)) & " MB)" & vbNewLine & _
                        "-->Incoming Pakets with Errors. : " & adapter.GetIPv4Statistics.IncomingPacketsWithErrors & vbNewLine & _
                        "-->Outgoing Pakets with Errors. : " & adapter.GetIPv4Statistics.OutgoingPacketsWithErrors & vbNewLine & _
                        "-->Incoming Pakets Discarded... : " & adapter.GetIPv4Statistics.IncomingPacketsDiscarded & vbNewLine & _
                        "-->Outgoing Pakets Discarded... : " & adapter.GetIPv4Statistics.OutgoingPacketsDiscarded & vbNewLine & _
                        "-->Unicast Pakets Received..... : " & adapter.GetIPv4Statistics.UnicastPacketsReceived & vbNewLine & _
                        "-->unicast Pakets Sent......... : " & adapter.GetIPv4Statistics.UnicastPacketsSent & vbNewLine & _
                        "-->Supports IPv6............... : " & adapter.Supports(NetworkInterfaceComponent.IPv6) & vbNewLine & _
                        "-->Supports IPv4............... : " & adapter.Supports(NetworkInterfaceComponent.IPv4) & vbNewLine & _
                        "-->DHCP-Enabled................ : " & adapter.GetIPProperties.GetIPv4Properties.IsDhcpEnabled.ToString & vbNewLine & _
                        "-->MAC-Adress.................. : " & adapter.GetPhysicalAddress.ToString & vbNewLine

                    ' These run only if the whole report succeeded, so a failing adapter never
                    ' becomes the watched one.
                    tmrSek.Enabled = True
                    CurrentNet = adapter.Description
                    lastUp = adapter.GetIPv4Statistics.BytesSent
                    lastDown = adapter.GetIPv4Statistics.BytesReceived
                Catch ex As Exception

                End Try

            End If
        Next
        ' Shows an error message asking the user to pick another adapter when no report was
        ' written.
        If txtNetInfo.Text = "" Then txtNetInfo.Text = "Beim Auslesen der Netzwerk Informationen ist ein Fehler aufgetreten, möglicherweise ist dies ein Virtuelles Netzwerk." + vbNewLine + vbNewLine + "Bitte Wählen Sie ein anderen Netzwerkadapter!"
    End Sub


    Private Sub tmrSek_Tick(sender As Object, e As EventArgs) Handles tmrSek.Tick
        For Each adapter In adapters

            If adapter.Description = CurrentNet Then
                Dim BytesSent, BytesReceived As Long
                BytesSent = adapter.GetIPv4Statistics.BytesSent
                BytesReceived = adapter.GetIPv4Statistics.BytesReceived
                lblNetwork.Text = CurrentNet
                ' The change since the last tick in KB; for example, lastUp 10240 and BytesSent
                ' 30720 show 20.00 KB/s.
                lblUp.Text = FormatNumber((BytesSent / 1024) - (lastUp / 1024), 2) & " KB/s"
                lblDown.Text = FormatNumber((BytesReceived / 1024) - (lastDown / 1024), 2) & " KB/s"
                ' Storing the new readings makes the next tick measure only its own interval.
                lastUp = BytesSent
                lastDown = BytesReceived
            End If
        Next
    End Sub

End Class
