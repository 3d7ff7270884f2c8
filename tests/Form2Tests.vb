Public Class Form2Tests

    Shared Function Open() As Form2
        Dim form As New Form2()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Shared Function TimerOf(form As Form2) As Timer
        ' tmrSek is read as a non-public instance property; if Form2 has no such property,
        ' GetProperty gives Nothing and this line throws NullReferenceException.
        Return GetType(Form2).GetProperty("tmrSek", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function

    ' The form, shown, gets the stand-ins in place of the adapters that its load took, and selects the first.
    Shared Sub SelectStandIn(form As Form2, ParamArray adapters As StubNetworkAdapter())
        GetType(Form2).GetField("adapters", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, adapters)
        Dim list As ListBox = form.Controls("lstNetworks")
        list.Items.AddRange(adapters.Select(Function(a) a.Description).ToArray())
        ' The selection comes after the swap because the tests read the shown details straight
        ' after this call.
        list.SelectedIndex = list.Items.IndexOf(adapters(0).Description)
    End Sub

    Shared Sub WaitForTick(label As Control, textBefore As String)
        ' After five seconds it gives up without failing, and the asserts that follow then fail on
        ' the unchanged text.
        Dim until = Date.Now.AddSeconds(5)
        Do While label.Text = textBefore AndAlso Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Shared Function StandIn() As StubNetworkAdapter
        ' 2048000 bytes sent appear in the details as 2048000 / 1024 / 1024 = 1.953 MB.
        Return New StubNetworkAdapter("Stand-in Ethernet", "eth9", "{9}", IPAddress.Parse("127.0.0.1"), IPAddress.Parse("127.0.0.2"), PhysicalAddress.Parse("00155D0A0B0C")) With {.BytesSent = 2048000, .BytesReceived = 4096000}
    End Function

    <Fact>
    Public Sub StartOpensNetzwerkListingEveryAdapterInOrder()
        Assert.Equal(GetType(Form2), GetType(Form2).Assembly.EntryPoint.DeclaringType)
        Using form = Open()
            Assert.Equal("Netzwerk", form.Text)
            Dim list As ListBox = form.Controls("lstNetworks")
            Dim expected = NetworkInterface.GetAllNetworkInterfaces().Select(Function(n) n.Description)
            Assert.Equal(expected, list.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub AdapterWithoutGatewayShowsErrorAndLeavesTimerOff()
        Using form = Open()
            Dim list As ListBox = form.Controls("lstNetworks")
            ' If no entry reads lo, IndexOf gives -1 and the selection is cleared, so the error
            ' text never appears.
            list.SelectedIndex = list.Items.IndexOf("lo")
            Assert.StartsWith("Beim Auslesen der Netzwerk Informationen", form.Controls("txtNetInfo").Text)
            Assert.False(TimerOf(form).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SelectingAdapterShowsDetailsAndStartsTimer()
        Using form = Open()
            SelectStandIn(form, StandIn())
            Dim info = form.Controls("txtNetInfo").Text
            Assert.Contains("Gateway Adress.............. : 127.0.0.1", info)
            Assert.Contains("DHCP Server Adress.......... : 127.0.0.2", info)
            Assert.Contains("Bytes Send.................. : 2048000(" & FormatNumber(2048000 / 1024 / 1024, 3) & " MB)", info)
            Assert.Contains("MAC-Adress.................. : 00155D0A0B0C", info)
            Assert.True(TimerOf(form).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub TickShowsSpeedSinceSelection()
        Using form = Open()
            Dim adapter = StandIn()
            SelectStandIn(form, adapter)
            ' 102400 bytes since selection are 102400 / 1024 = 100 KB, expected as 100 KB/s on the
            ' first tick, and 204800 received give 200.
            adapter.BytesSent += 102400
            adapter.BytesReceived += 204800
            Dim up = form.Controls("lblUp")
            WaitForTick(up, "...")
            Assert.Equal(adapter.Description, form.Controls("lblNetwork").Text)
            Assert.Equal(FormatNumber(100, 2) & " KB/s", up.Text)
            Assert.Equal(FormatNumber(200, 2) & " KB/s", form.Controls("lblDown").Text)
        End Using
    End Sub

    <Fact>
    Public Sub TickKeepsLastWorkingAdapterWhenNextSelectionFails()
        Using form = Open()
            Dim adapter = StandIn()
            Dim noGateway As New StubNetworkAdapter("Stand-in without gateway", "eth8", "{8}", Nothing, Nothing, PhysicalAddress.None)
            SelectStandIn(form, adapter, noGateway)
            Dim list As ListBox = form.Controls("lstNetworks")
            list.SelectedIndex = list.Items.IndexOf(noGateway.Description)
            ' 51200 / 1024 = 50 KB sent since the first selection, expected as 50 KB/s.
            adapter.BytesSent += 51200
            Dim up = form.Controls("lblUp")
            WaitForTick(up, "...")
            Assert.Equal(adapter.Description, form.Controls("lblNetwork").Text)
            Assert.Equal(FormatNumber(50, 2) & " KB/s", up.Text)
        End Using
    End Sub

End Class
