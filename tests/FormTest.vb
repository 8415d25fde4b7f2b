Imports NUnit.Framework
Imports DeviceStub

''' <summary>
''' Base of the form tests: each test gets new model forms and a new product selector, as at the
''' program's start, and a controller stand-in on a pseudo serial port that it starts itself.
''' </summary>
Public MustInherit Class FormTest

    <SetUp>
    Public Sub NewForms()
        p400 = New PwmcConfigForm()
        p402 = New PwmcConfigForm2()
        p205 = New PwmcControlForm()
    End Sub

    <TearDown>
    Public Sub CloseForms()
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            form.Close()
        Next
    End Sub

    Friend Shared ReadOnly Property Forms As PWMCI.My.MyProject.MyForms
        Get
            Return PWMCI.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Starts a controller stand-in for the model, listed under the port name.</summary>
    Protected Shared Function StartDevice(ByVal model As String, ByVal port As String, Optional ByVal software As String = "7") As Controller
        Dim device As New Controller(model, 4321, 2, software)
        Call New PseudoSerialPort(port, device).Start()
        Return device
    End Function

    ''' <summary>Shows the product selector and clicks a model's button, as a user does.</summary>
    Protected Shared Sub OpenModel(ByVal button As Button)
        Forms.APMPSEL.Show()
        button.PerformClick()
    End Sub

    ''' <summary>Clicks the port's item under Program > COM Port Select.</summary>
    Protected Shared Sub PickPort(ByVal menu As ToolStripMenuItem, ByVal port As String)
        For Each item As ToolStripItem In menu.DropDownItems
            If item.Text = port Then item.PerformClick()
        Next
    End Sub
End Class
