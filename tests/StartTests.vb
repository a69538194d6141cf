Imports Xunit

Namespace SystemCheck.Tests
Public Class StartTests

    <Fact>
    Public Sub StartFillsEveryRowFromTheMachine()
        ' Equality with a one-element array fails if any other message box appears during start.
        Dim messages As List(Of String) = Program.Run(Program.Sample,
            Sub(form)
                ' The processor row joins the name with the core count taken from NumberOfCores=4.
                Assert.Equal("Intel(R) Core(TM) i5-8250U CPU @ 1.60GHz (4 core)", Program.Row(form, "ProcName"))
                Assert.Equal("pass", Program.Icon(form, "ProcPict"))
                Assert.Equal("Intel(R) UHD Graphics 620", Program.Row(form, "GraphName"))
                Assert.Equal("pass", Program.Icon(form, "GraphicsPict"))
                Assert.Equal("1280 x 1024", Program.Row(form, "ScreenRes"))
                Assert.Equal("pass", Program.Icon(form, "ScreenPict"))
                Assert.Equal("Battery available (Unknown)", Program.Row(form, "BatteryAvailable"))
                Assert.Equal("Windows 10 Pro, Build 19045, x64", Program.Row(form, "OSName"))
                Assert.Equal("pass", Program.Icon(form, "OSPict"))
                Assert.Equal("pass", Program.Icon(form, "LangPict"))
                Assert.Equal("Windows Defender", Program.Row(form, "Antivirus"))
                Assert.Equal("pass", Program.Icon(form, "AntivirusPict"))
                ' No COM here: the Windows Update Agent can't be asked, so this row fails.
                Assert.Equal("Windows update not configured or disabled", Program.Row(form, "AutoUpdate"))
                Assert.Equal("Your system was not approved.", Program.Row(form, "ResultLabel"))
                ' With scores present, no refresh is offered.
                Assert.False(form.Controls("RefreshButton").Visible)
            End Sub)
        Assert.Equal({"Error while reading disk information. Disk size could not be determined"}, messages)
    End Sub

    <Fact>
    Public Sub WithoutSystemInformationTheProgramEnds()
        Dim formOpened As Boolean = False
        Dim messages As List(Of String) = Program.Run(Nothing, Sub(form) formOpened = True)
        Assert.Equal({"System information could not be retrieved"}, messages)
        Assert.False(formOpened)
    End Sub

    ''' <summary>
    ''' Each case swaps one line of the sample for another. An older Windows 10 build only warns, a
    ''' 6.3 version fails, and an x86 architecture value fails.
    ''' </summary>
    <Theory>
    <InlineData("Version=10.0.19045", "Version=10.0.18363", "update your windows version", "warning")>
    <InlineData("Version=10.0.19045", "Version=6.3.9600", "unsupported windows version", "fail")>
    <InlineData("VariableValue=AMD64", "VariableValue=x86", "install 64 bit windows version", "fail")>
    Public Sub WindowsVersionRules(sampleLine As String, line As String, message As String, icon As String)
        ' Only the operating-system row is checked, so other rows may change with the swapped
        ' line.
        Program.Run(Program.Sample.Replace(sampleLine, line),
            Sub(form)
                Assert.Equal(message, Program.Row(form, "OSError"))
                Assert.Equal(icon, Program.Icon(form, "OSPict"))
            End Sub)
    End Sub

    <Fact>
    Public Sub LanguageOtherThanEnglishOrDutchFails()
        ' The third argument of Run sets the UI culture to de-DE, which the language row rejects.
        Program.Run(Program.Sample,
            Sub(form)
                Assert.Equal("english or dutch required", Program.Row(form, "LangError"))
                Assert.Equal("fail", Program.Icon(form, "LangPict"))
            End Sub, "de-DE")
    End Sub

    <Fact>
    Public Sub ProcessorAtTheMinimumScoreWithOneCoreFails()
        ' A CPUScore of 5.5 together with one core gives both reasons, joined by a comma: "too
        ' slow, multiple cores required".
        Program.Run(Program.Sample.Replace("CPUScore=7.8", "CPUScore=5.5").Replace("NumberOfCores=4", "NumberOfCores=1"),
            Sub(form)
                Assert.Equal("too slow, multiple cores required", Program.Row(form, "ProcError"))
                Assert.Equal("fail", Program.Icon(form, "ProcPict"))
            End Sub)
    End Sub

    <Fact>
    Public Sub GraphicsNeedsBothScoresAboveTheMinimum()
        ' Lowering GraphicsScore alone from 6.5 to 3.5 is enough to fail the graphics row.
        Program.Run(Program.Sample.Replace("GraphicsScore=6.5", "GraphicsScore=3.5"),
            Sub(form)
                Assert.Equal("too slow", Program.Row(form, "GraphError"))
                Assert.Equal("fail", Program.Icon(form, "GraphicsPict"))
            End Sub)
    End Sub

    <Fact>
    Public Sub NoAntivirusFails()
        ' Class names match whole, so a section named OtherProduct gives no AntivirusProduct
        ' instance.
        Program.Run(Program.Sample.Replace("[AntivirusProduct]", "[OtherProduct]"),
            Sub(form)
                Assert.Equal("No antivirus installed", Program.Row(form, "Antivirus"))
                Assert.Equal("fail", Program.Icon(form, "AntivirusPict"))
            End Sub)
    End Sub

    <Fact>
    Public Sub WithoutWinSATScoresPerformanceIsNotTestedAndRefreshIsOffered()
        ' Without Win32_WinSAT instances, both performance rows say they could not be tested. The
        ' result label gains a second line after vbNewLine, and Refresh becomes visible.
        Program.Run(Program.Sample.Replace("[Win32_WinSAT]", "[NoWinSAT]"),
            Sub(form)
                Assert.Equal("performance could not be tested", Program.Row(form, "ProcError"))
                Assert.Equal("warning", Program.Icon(form, "ProcPict"))
                Assert.Equal("performance could not be tested", Program.Row(form, "GraphError"))
                Assert.Equal("Your system was not approved." & vbNewLine & "Click refresh to update performance check.", Program.Row(form, "ResultLabel"))
                Assert.True(form.Controls("RefreshButton").Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub MajorVersion61WithoutWinSATScoresWarns()
        ' The first field of Version becomes 61, and no WinSAT instance is offered.
        Dim messages As List(Of String) = Program.Run(Program.Sample.Replace("[Win32_WinSAT]", "[NoWinSAT]").Replace("Version=10.0.19045", "Version=61.0.7601"))
        ' Contains allows other boxes besides the W.E.I. message.
        Assert.Contains("Windows Experience Index not valid, select the properties from 'Computer' and rerun the W.E.I.", messages)
    End Sub

End Class
End Namespace
