' Runs a hardware and software readiness check and shows the result for each requirement as a
' text, an error label and an accept, exclamation or cross icon. Form1_Load builds a SystemInfo
' snapshot and passes it to FillForm, which compares each value with fixed limits or errlev limits
' and sets si.Approved to False on any failure it checks. The si field is shared by the load
' handler, FillForm and the refresh handler. Refresh reruns the Windows Experience Index
' assessment, then rebuilds the snapshot and refills the form.
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports System.Management
Imports System.Drawing.Text

Namespace SystemCheck
Public Class Form1
    ''' <summary>
    ''' Set by FillForm and read only by Form1_Load after the first fill, so the warning box never
    ''' appears again after a refresh.
    ''' </summary>
    Dim ShowWEIError As Boolean = False
    Dim Submitted As Boolean = False
    ''' <summary>
    ''' Replaced by a new SystemInfo on each successful refresh; FillForm always reads and updates
    ''' the current one.
    ''' </summary>
    Dim si As SystemInfo
    ''' <summary>
    ''' Concatenates the version parts as text before converting, so version 1.2.3 becomes "123" and
    ''' then 123.
    ''' </summary>
    Public clientversion As Integer = CInt(My.Application.Info.Version.Major & My.Application.Info.Version.Minor & My.Application.Info.Version.Build)
    ''' <summary>
    ''' Places the error label 5 pixels right of the value label it describes, on the same Y.
    ''' </summary>
    Private Sub SetError(errorlabel As Label, text As String, inlabel As Label)
        Dim start As New Point(inlabel.Location.X + inlabel.Width + 5, inlabel.Location.Y)
        errorlabel.Location = start
        errorlabel.Text = text
        errorlabel.Visible = True
    End Sub

    ''' <summary>
    ''' Approved starts as True and each failing check clears it, so the result label at the end
    ''' reflects every check above it.
    ''' </summary>
    Private Sub FillForm()
        Text = My.Application.Info.Title & " " & My.Application.Info.Version.ToString
        ' Any failure while storing the version is ignored and the checks continue.
        Try
            si.ClientVersion = clientversion
        Catch ex As Exception

        End Try
        si.Approved = True

        If (si.OSversionMajor = 60 Or si.OSversionMajor = 61) And Not si.WEI_status Then
            ShowWEIError = True
        End If


        ' Chooses threshold scores by major version; the last branch names 10 explicitly because
        ' 10 is not >= 63. Its all-zero thresholds are never compared, since the score checks
        ' below also require WEI_status.
        Dim OSinfo As WEI_Class = Nothing
        If si.OSversionMajor = 60 Then
            OSinfo = New WEI_Class(60, 5, 3.2, 3.2)
        ElseIf si.OSversionMajor = 61 Then
            OSinfo = New WEI_Class(61, 5.5, 3.5, 3.5)
        ElseIf si.OSversionMajor = 62 Then
            OSinfo = New WEI_Class(62, 5.5, 3.5, 3.5)
        ElseIf si.OSversionMajor >= 63 Or si.OSversionMajor = 10 Then 'W81+ , update Win10
            If si.WEI_status Then
                OSinfo = New WEI_Class(63, 5.5, 3.5, 3.5)
            Else
                OSinfo = New WEI_Class(63, 0, 0, 0)
            End If
        End If

        OSName.Text = si.OSName
        ' The build number is appended only when the service pack text is not empty.
        If si.OSservicePack <> "" Then
            If si.OSversionMajor = 10 Then
                OSName.Text = OSName.Text & ", Build " & si.OSversionBuild
            Else
                OSName.Text = OSName.Text & " SP" & si.OSservicePack
            End If
        End If
        If si.OSLanguageName <> "" Then
            LangName.Text = si.OSLanguageName
        End If

        If si.OS64bit Then
            OSName.Text = OSName.Text & ", x64"
        Else
            OSName.Text = OSName.Text & ", x86"
        End If

        ' Tag 2 means supported, 1 means the Windows build is too old and 0 means unsupported.
        ' Only major version 10 can stay at 2; a build at or below errlev.winbuild drops it to 1.
        OSPict.Tag = 2
        OSError.Text = ""
        If si.OSversionMajor = "10" Then
            If si.OSversionBuild <= errlev.winbuild Then
                OSPict.Tag = 1
            End If
        Else
            OSPict.Tag = 0
            SetError(OSError, "unsupported windows version", OSName)
        End If
        ' Skipped when the version is already unsupported, so that message stays. Otherwise it
        ' replaces the update message and sets Tag 0, so the update check below no longer applies.
        If Not si.OS64bit And OSPict.Tag <> 0 Then
            SetError(OSError, "install 64 bit windows version", OSName)
            si.Approved = False
            OSPict.Tag = 0
        End If
        If OSPict.Tag = 1 Then
            SetError(OSError, "update your windows version", OSName)
            si.Approved = False
        End If
        LangError.Text = ""
        ' A substring test on the lowercased ID, so any ID that contains "en" or "nl" passes.
        If Not si.OSLanguageID.ToLower().Contains("en") And Not si.OSLanguageID.ToLower().Contains("nl") Then
            SetError(LangError, "english or dutch required", LangName)
            LangPict.Image = My.Resources.cross
            si.Approved = False
        Else
            LangPict.Image = My.Resources.accept
        End If

        If OSPict.Tag = 1 Then
            OSPict.Image = My.Resources.exclamation
        ElseIf OSPict.Tag = 2 Then
            OSPict.Image = My.Resources.accept
        Else
            OSPict.Image = My.Resources.cross
        End If



        ' OSinfo stays Nothing for any major version not listed above, so the major version is
        ' zeroed here to send the processor and graphics checks below to their "could not be
        ' tested" branch.
        If IsNothing(OSinfo) = True Then
            si.OSversionMajor = 0
        End If


        ProcName.Text = si.ProcessorName & " (" & si.ProcessorCores & " core)"

        ProcError.Text = ""
        If si.OSversionMajor <> 0 And si.WEI_status Then
            ' The threshold must be strictly below the measured score: with threshold 5.5, a CPU
            ' score of 5.5 fails as too slow.
            If Convert.ToDouble(OSinfo.cpuscore) < si.WEI_CPU Then
                ProcPict.Image = My.Resources.accept
            Else
                ProcPict.Image = My.Resources.cross
                SetError(ProcError, "too slow", ProcName)
                si.Approved = False
            End If
        Else
            ProcPict.Image = My.Resources.exclamation
            SetError(ProcError, "performance could not be tested", ProcName)
            si.Approved = False
        End If


        ' Runs after the score check so its message can be appended to any text already there, for
        ' example "too slow, multiple cores required".
        If si.ProcessorCores < 2 Then
            ProcPict.Image = My.Resources.cross
            If ProcError.Text <> "" Then
                SetError(ProcError, ProcError.Text & ", multiple cores required", ProcName)
            Else
                SetError(ProcError, "multiple cores required", ProcName)
            End If

            si.Approved = False
        End If

        ' Memory is divided by 1024 for display, so 8192 shows as "8.00 GB". Both limits below are
        ' strict: a value equal to memorysizeWarning only gets the exclamation.
        MemSize.Text = (si.Memory / 1024).ToString("F2") & " GB"
        MemError.Text = ""

        If si.Memory > errlev.memorysizeWarning Then
            MemPict.Image = My.Resources.accept
        ElseIf si.Memory > errlev.memorysize Then
            MemPict.Image = My.Resources.exclamation
            SetError(MemError, "16 GB recommended", MemSize)
            si.Approved = False
        Else
            MemPict.Image = My.Resources.cross
            SetError(MemError, "8 GB required", MemSize)
            si.Approved = False
        End If
        GraphName.Text = si.Graphics
        GraphError.Text = ""
        If si.OSversionMajor <> 0 And si.WEI_status Then
            ' Both the 2D and the 3D score must beat their thresholds; failing either one marks
            ' the graphics as too slow.
            If Convert.ToDouble(OSinfo.gpuscore) < si.WEI_Graphics And Convert.ToDouble(OSinfo.gpu3Dscore) < si.WEI_3DGraphics Then
                GraphicsPict.Image = My.Resources.accept
            Else
                GraphicsPict.Image = My.Resources.cross
                SetError(GraphError, "too slow", GraphName)
                si.Approved = False
            End If
        Else
            GraphicsPict.Image = My.Resources.exclamation
            SetError(GraphError, "performance could not be tested", GraphName)
            si.Approved = False
        End If

        DiskError.Text = ""
        Try
            ' Takes the drive root, for example "C:\" from "C:\Windows\system32". If no partition
            ' name matches it, the disk row is left blank and approval is not affected.
            Dim systemdrive As String = Environment.SystemDirectory.Substring(0, 3)
            For Each part As SystemInfo.PartitionInfo In si.Partitions
                If part.Name.ToLower() = systemdrive.ToLower() Then
                    DiskSize.Text = part.size & " GB (" & part.freespace & " GB free)"
                    ' Size is checked before free space, so a drive that fails both shows only the
                    ' size message.
                    If part.size < errlev.disksizeWarning Then
                        If part.size > errlev.disksize Then
                            DiskPict.Image = My.Resources.exclamation
                            SetError(DiskError, errlev.disksizeWarning & " GB " & part.Name & " drive recommended", DiskSize)
                        Else
                            DiskPict.Image = My.Resources.cross
                            SetError(DiskError, errlev.disksize & " GB " & part.Name & " drive required", DiskSize)
                        End If

                        si.Approved = False
                    ElseIf part.freespace < errlev.diskfreeWarning Then
                        If part.freespace > errlev.diskfree Then
                            DiskPict.Image = My.Resources.exclamation
                            SetError(DiskError, errlev.diskfreeWarning & " GB free space on " & part.Name & " recommended", DiskSize)
                        Else
                            DiskPict.Image = My.Resources.cross
                            SetError(DiskError, errlev.diskfree & " GB free space on " & part.Name & " required", DiskSize)
                        End If

                        si.Approved = False
                    Else
                        DiskPict.Image = My.Resources.accept
                    End If
                End If
            Next
        Catch ex As Exception
            ' The disk icon and approval are left as they were before the error.
            MessageBox.Show("Error while reading disk information. Disk size could not be determined", "Disk error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Any exception while reading this value leaves the row unset and approval unchanged; the
        ' Windows Update block below works the same way.
        Try
            If si.AntivirusName = "" Then
                AntivirusPict.Image = My.Resources.cross
                Antivirus.Text = "No antivirus installed"
                Antivirus.ForeColor = Color.Red
                si.Approved = False
            Else
                AntivirusPict.Image = My.Resources.accept
                Antivirus.Text = si.AntivirusName
            End If
        Catch ex As Exception

        End Try

        Try
            If Not si.WindowsUpdateEnabled Then
                AutoUpdatePict.Image = My.Resources.cross
                AutoUpdate.Text = "Windows update not configured or disabled"
                AutoUpdate.ForeColor = Color.Red
                si.Approved = False
            Else
                AutoUpdate.Text = "Enabled"
                AutoUpdatePict.Image = My.Resources.accept
            End If
        Catch ex As Exception

        End Try

        ' Any status other than NoSystemBattery counts as a battery being present.
        If si.BatteryStatus = BatteryChargeStatus.NoSystemBattery Then
            si.Approved = False
            BatteryAvailable.Text = "Battery not available"
            BatteryAvailable.ForeColor = Color.Red
            BatteryPict.Image = My.Resources.cross
        Else
            ' BatteryChargeStatus is a flags enum, so the text may list several states, for
            ' example "High, Charging".
            BatteryAvailable.Text = "Battery available (" & si.BatteryStatus.ToString() & ")"
            BatteryPict.Image = My.Resources.accept
        End If

        ScreenRes.Text = si.ScreenX & " x " & si.ScreenY
        ScreenError.Text = ""
        If si.ScreenX < 1024 Or si.ScreenY < 768 Then
            SetError(ScreenError, "(1024 x 768 required)", ScreenRes)
            ScreenPict.Image = My.Resources.cross
            si.Approved = False
        Else
            ScreenPict.Image = My.Resources.accept
        End If

        ' Refresh is offered when the system is approved, or when it failed and the WEI scores
        ' were not valid.
        If si.Approved Then
            ResultLabel.Text = "Your system was approved."
            RefreshButton.Visible = True
        Else
            ResultLabel.Text = "Your system was not approved."
            If si.WEI_status = False Then
                ResultLabel.Text = ResultLabel.Text & vbNewLine & "Click refresh to update performance check."
                RefreshButton.Visible = True
            End If
        End If
    End Sub

    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Application.Exit does not end this method, so the check below keeps FillForm from
            ' running without a snapshot.
            si = New SystemInfo()
        Catch ex As Exception
            MessageBox.Show("System information could not be retrieved", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Windows.Forms.Application.Exit()
        End Try
        If Not si Is Nothing Then
            FillForm()

            ' Checked after FillForm because FillForm is what sets the flag.
            If ShowWEIError = True Then
                MessageBox.Show("Windows Experience Index not valid, select the properties from 'Computer' and rerun the W.E.I.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        Windows.Forms.Application.Exit()
    End Sub

    Private Sub Helpbutton_Click(sender As Object, e As EventArgs) Handles Helpbutton.Click
        ' The help target is whatever text is stored in the button's Tag; nothing is launched when
        ' the Tag is empty.
        If Not String.IsNullOrEmpty(CStr(Helpbutton.Tag)) Then
            Process.Start(Helpbutton.Tag)
        End If
    End Sub

    Private Async Sub RefreshButton_Click(sender As Object, e As EventArgs) Handles RefreshButton.Click
        Dim systemRoot As String = Environment.GetEnvironmentVariable("SystemRoot")
        Dim psiCmd As ProcessStartInfo
        ' Runs "winsat formal" through cmd with no window, which recomputes the scores that
        ' SystemInfo reads.
        psiCmd = New ProcessStartInfo(systemRoot & "\system32\cmd.exe")
        psiCmd.Arguments = "/c winsat formal"
        psiCmd.CreateNoWindow = True
        psiCmd.UseShellExecute = False
        Dim procCmd As Process = Process.Start(psiCmd)
        RefreshButton.Enabled = False
        ' Waits up to 300000 ms (five minutes) on a pool thread so the form stays responsive. The
        ' button is disabled meanwhile so only one assessment runs at a time. If the wait times
        ' out, the old results stay on screen.
        If Await Task.Run(Function() procCmd.WaitForExit(300000)) Then
            si = New SystemInfo()
            FillForm()
        End If
        RefreshButton.Enabled = True
        procCmd.Dispose()
    End Sub

End Class
End Namespace
