' Form1's jobs, shown on the display and clicked, against the COM0 stand-in in stubs/.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly device As Process
    Private ReadOnly form As New Form1()

    Public Sub New()
        ' Removes a leftover COM0 link so that the wait below ends only once the new socat process
        ' has made its own.
        File.Delete("COM0")
        ' The device's end: a pseudo-terminal COM0 in the working directory, printing what arrives.
        device = Process.Start(New ProcessStartInfo("socat", "-u pty,raw,echo=0,link=COM0 STDOUT") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        ' Polls every 50 ms with no timeout, so if socat never creates the link, the constructor
        ' hangs here.
        While Not File.Exists("COM0")
            Threading.Thread.Sleep(50)
        End While
        ' PerformClick does nothing on a button that can't be selected, so the form must be
        ' visible before any click.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        device.Kill()
    End Sub

    ' Clicks the button and returns the text of the box that it shows, after dismissing it.
    Private Function Warning(button As Button) As String
        Dim text As String = Nothing
        ' The ticks run on the UI thread inside the modal loop that PerformClick enters, so they
        ' can close the box; if no box appears, text stays Nothing.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms
                    If box IsNot form Then
                        timer.Stop()
                        ' Reads the box's non-public msgbox_text field by reflection; a box type
                        ' without that field throws here.
                        text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                        box.Close()
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        Try
            button.PerformClick()
        Finally
            ' Stops the ticks so that they cannot close a form shown later.
            timer.Dispose()
        End Try
        Return text
    End Function

    <Fact>
    Public Sub OpenPortOpensCom0AndWarnsWhenOpen()
        form.Button1.PerformClick()
        Assert.True(form.SerialPort1.IsOpen)
        Assert.Equal("COM0 is already open", Warning(form.Button1))
        Assert.True(form.SerialPort1.IsOpen)
    End Sub

    <Fact>
    Public Sub SendStringWritesHelloWorldToTheDeviceAndWarnsWhenClosed()
        Assert.Equal("COM0 is closed", Warning(form.Button2))
        form.Button1.PerformClick()
        form.Button2.PerformClick()
        ' Eleven slots hold exactly "Hello World", and the read fails the test if they are not
        ' filled within 5 seconds.
        Dim arrived(10) As Char
        Assert.True(device.StandardOutput.ReadBlockAsync(arrived, 0, 11).Wait(5000))
        Assert.Equal("Hello World", New String(arrived))
    End Sub

    <Fact>
    Public Sub ClosePortClosesCom0AndWarnsWhenClosed()
        form.Button1.PerformClick()
        form.Button3.PerformClick()
        Assert.False(form.SerialPort1.IsOpen)
        Assert.Equal("COM0 is already closed", Warning(form.Button3))
        Assert.False(form.SerialPort1.IsOpen)
    End Sub
End Class
