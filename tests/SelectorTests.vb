Imports NUnit.Framework

''' <summary>
''' NUnit tests that click the selector's model buttons and a model form's menu items, then check
''' which forms are visible, their text and whether they are disposed; the first test shows the
''' selector again between clicks because each model button hides it.
''' </summary>
Public Class SelectorTests
    Inherits FormTest

    <Test>
    Public Sub EachModelButtonOpensItsFormAndHidesTheSelector()
        Dim selector As APMPSEL = Forms.APMPSEL
        OpenModel(selector.Model400Button)
        Assert.That(p400.Visible And Not selector.Visible)
        ' Clicking a model button hides the selector, so it is shown again before its next button
        ' is clicked.
        selector.Show()
        selector.Model402Button.PerformClick()
        Assert.That(p402.Visible And Not selector.Visible)
        selector.Show()
        selector.Model205Button.PerformClick()
        Assert.That(p205.Visible And Not selector.Visible)
        Assert.That(p205.ProgramToolStripMenuItem.DropDownItems.Count, [Is].EqualTo(3))
    End Sub

    <Test>
    Public Sub ViewHelpAndAboutOpenFromAModelForm()
        OpenModel(Forms.APMPSEL.Model402Button)
        p402.ContentsToolStripMenuItem.PerformClick()
        Assert.That(Forms.pgmHelp.Visible)
        StringAssert.Contains("COM Port Select", Forms.pgmHelp.HelpText.Text)
        p402.AboutGALLENEXToolStripMenuItem.PerformClick()
        Dim about As AboutBox = Forms.AboutBox
        Assert.That(about.Visible)
        Assert.That(about.LabelVersion.Text, [Is].EqualTo("Version " & GetType(AboutBox).Assembly.GetName().Version.ToString()))
        about.OKButton.PerformClick()
        Assert.That(about.IsDisposed)
    End Sub

    <Test>
    Public Sub ExitClosesTheModelFormAndTheSelector()
        Dim selector As APMPSEL = Forms.APMPSEL
        OpenModel(selector.Model205Button)
        p205.ExitToolStripMenuItem.PerformClick()
        ' Exit must dispose the selector as well as the model form, not merely hide it.
        Assert.That(p205.IsDisposed And selector.IsDisposed)
    End Sub
End Class
