Public Class Form2Tests

    Shared Function Open() As Form2
        Dim form As New Form2()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Shared Function Timer(form As Form2) As Timer
        Return GetType(Form2).GetProperty("tmrSek", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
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
            list.SelectedIndex = list.Items.IndexOf("lo")
            Assert.StartsWith("Beim Auslesen der Netzwerk Informationen", form.Controls("txtNetInfo").Text)
            Assert.False(Timer(form).Enabled)
        End Using
    End Sub

End Class
