''' <summary>
''' Acts as a selection screen: each of the three button handlers shows its own form, p400, p402 or
''' p205, and then hides this form rather than closing it.
''' </summary>
Public Class APMPSEL

    Private Sub PWMC400_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Model400Button.Click
        p400.Show()
        Me.Hide()
    End Sub

    Private Sub PWMC402_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Model402Button.Click
        p402.Show()
        Me.Hide()
    End Sub

    Private Sub PWMC205_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Model205Button.Click
        p205.Show()
        Me.Hide()
    End Sub
End Class
