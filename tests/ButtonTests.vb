Imports System.Windows.Forms
Imports Xunit

Namespace SystemCheck.Tests
''' <summary>
''' Each test starts the program through Program.Run and checks the form only once it has been
''' shown. Refresh is driven by Program.Refresh, which returns only after RefreshButton is enabled
''' again.
''' </summary>
Public Class ButtonTests

    <Fact>
    Public Sub RefreshAssessesTheMachineAndChecksAgain()
        Program.Run(Program.StubMachine("unassessed.ini"),
            Sub(form)
                ' Before Refresh, the unassessed machine leaves performance untested, and the
                ' result label invites a refresh.
                Assert.Equal("performance could not be tested", Program.Row(form, "ProcError"))
                Assert.Contains("Click refresh to update performance check.", Program.Row(form, "ResultLabel"))
                ' The assertions after this see the rows as the check that follows the assessment
                ' left them.
                Program.Refresh(form)
                Assert.Equal("pass", Program.Icon(form, "ProcPict"))
                Assert.Equal("", Program.Row(form, "ProcError"))
                Assert.Equal("pass", Program.Icon(form, "GraphicsPict"))
                Assert.Equal("", Program.Row(form, "GraphError"))
                Assert.Equal("Your system was not approved.", Program.Row(form, "ResultLabel"))
            End Sub)
    End Sub

    <Fact>
    Public Sub RefreshWithoutAnAssessmentStillCannotTestPerformance()
        ' With the Win32_WinSAT section renamed, the machine offers no Win32_WinSAT instance to
        ' any query.
        Dim messages As List(Of String) = Program.Run(Program.Sample.Replace("[Win32_WinSAT]", "[NoWinSAT]"),
            Sub(form)
                Program.Refresh(form)
                Assert.Equal("performance could not be tested", Program.Row(form, "ProcError"))
                Assert.Equal("warning", Program.Icon(form, "GraphicsPict"))
            End Sub)
        ' Program's closer timer notes the text of each message box it closes, so this counts the
        ' boxes shown during the whole run.
        Assert.Equal(2, messages.Count)
    End Sub

    <Fact>
    Public Sub HelpWithAnEmptyTagDoesNothing()
        Program.Run(Program.Sample,
            Sub(form)
                ' An empty Tag must not close or break the form.
                form.Controls("Helpbutton").Tag = ""
                CType(form.Controls("Helpbutton"), Button).PerformClick()
                Assert.False(form.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        Program.Run(Program.Sample,
            Sub(form)
                ' Exit disposes the form, so Run's checker skips its own Close.
                CType(form.Controls("ExitButton"), Button).PerformClick()
                Assert.True(form.IsDisposed)
            End Sub)
    End Sub

End Class
End Namespace
