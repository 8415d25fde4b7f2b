''' <summary>
''' Help > View Help: short notes on using the program, read-only.
''' </summary>
Public Class pgmHelp

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub
End Class
