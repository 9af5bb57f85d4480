''' <summary>
''' Three buttons open, write a fixed text to, and close one serial port, each first checking IsOpen
''' and showing a warning box instead of acting when the port is not in the needed state, so the
''' write is attempted only between an open and a close.
''' </summary>
Public Class Form1
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SerialPort1.IsOpen = True Then
            MsgBox("COM0 is already open", MsgBoxStyle.Exclamation)
        Else
            SerialPort1.Open()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The port must be opened first, because SerialPort.Write throws InvalidOperationException
        ' on a closed port.
        If SerialPort1.IsOpen = False Then
            MsgBox("COM0 is closed", MsgBoxStyle.Exclamation)
        Else
            SerialPort1.Write("Hello World")
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If SerialPort1.IsOpen = False Then
            MsgBox("COM0 is already closed", MsgBoxStyle.Exclamation)
        Else
            SerialPort1.Close()
        End If
    End Sub
End Class
