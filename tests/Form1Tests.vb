''' <summary>
''' Drives Form1 through its controls and checks its title and the text of a file named after the
''' port.
''' </summary>
Public Class Form1Tests
    <Fact>
    Public Sub OpensPortSwitchesRtsAndReleasesItOnClose()
        File.WriteAllText("COM7", "")
        Dim f As New Form1
        f.Show()
        f.PortNumber.Value = 7
        f.OpenButton.PerformClick()
        Assert.Equal("COM7 is open", f.Text)
        f.RtsCheck.Checked = True
        Assert.Equal("RTS on" & vbLf, File.ReadAllText("COM7"))
        f.RtsCheck.Checked = False
        Assert.Equal("RTS off" & vbLf, File.ReadAllText("COM7"))
        f.Close()
        ' Close has already called EndDll, so the test expects this call to leave the file
        ' unchanged.
        RtsOnOff(1)
        Assert.Equal("RTS off" & vbLf, File.ReadAllText("COM7"))
    End Sub

    <Fact>
    Public Sub ReportsPortThatIsNotThere()
        ' With no file named COM8, the test expects the open to fail.
        File.Delete("COM8")
        Dim f As New Form1
        f.Show()
        f.PortNumber.Value = 8
        f.OpenButton.PerformClick()
        Assert.Equal("COM8 can't be opened", f.Text)
        f.Close()
    End Sub
End Class
