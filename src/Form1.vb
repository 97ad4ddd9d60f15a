''' <summary>
''' Opens a numbered port through InitDll, passing the window handle, switches RTS through RtsOnOff
''' from a check box, and calls EndDll once the window closes.
''' </summary>
Public Class Form1
    Inherits Form

    Friend WithEvents PortNumber As New NumericUpDown With {.Minimum = 1, .Maximum = 255}
    Friend WithEvents OpenButton As New Button With {.Text = "Open", .Left = 130}
    Friend WithEvents RtsCheck As New CheckBox With {.Text = "RTS", .Left = 220}

    Public Sub New()
        Controls.AddRange({PortNumber, OpenButton, RtsCheck})
    End Sub

    Private Sub OpenButton_Click(sender As Object, e As EventArgs) Handles OpenButton.Click
        ComNumber = PortNumber.Value
        ' A result of 0 from InitDll means failure, and any other value counts as open; for
        ' example, port 7 opening gives the title COM7 is open.
        Text = "COM" & ComNumber & If(InitDll(Handle.ToInt32(), ComNumber) = 0, " can't be opened", " is open")
    End Sub

    Private Sub RtsCheck_CheckedChanged(sender As Object, e As EventArgs) Handles RtsCheck.CheckedChanged
        RTS = If(RtsCheck.Checked, 1, 0)
        RtsOnOff(RTS)
    End Sub

    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        EndDll()
    End Sub
End Class
