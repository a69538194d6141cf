Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Namespace SystemCheck.Tests
''' <summary>
''' Starts the program as its users do (Form1's Main) on a machine file for the stand-ins, closes
''' its message boxes from a timer, noting their text, and runs a check once the form is shown.
''' </summary>
Public Class Program

    Public Shared Function StubMachine(name As String) As String
        Return File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", name))
    End Function

    Public Shared ReadOnly Sample As String = StubMachine("machine.ini")

    ''' <summary>
    ''' Writes the machine file that the stand-ins read; Nothing leaves SYSTEMCHECK_MACHINE unset.
    ''' </summary>
    Public Shared Function UseMachine(machine As String) As String
        Dim machineFile As String = Nothing
        If machine IsNot Nothing Then
            machineFile = Path.GetTempFileName()
            File.WriteAllText(machineFile, machine)
        End If
        Environment.SetEnvironmentVariable("SYSTEMCHECK_MACHINE", machineFile)
        Return machineFile
    End Function

    Public Shared Function Run(machine As String, Optional check As Action(Of Form) = Nothing, Optional culture As String = "en-US") As List(Of String)
        Dim messages As New List(Of String)
        Dim failure As Exception = Nothing
        Dim checking As Boolean = False
        Dim started As Date = Now
        UseMachine(machine)
        Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(culture)
        ' Boxes are closed from a timer of their own: one that a check opens comes while the check's
        ' timer is still busy.
        Dim closer As New Windows.Forms.Timer With {.Interval = 50}
        Dim checker As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler closer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                    messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                    box.Close()
                Next
                If (Now - started).TotalMinutes > 2 Then Application.Exit()
            End Sub
        AddHandler checker.Tick,
            Sub()
                Dim main As Form = Application.OpenForms.OfType(Of Form1)().FirstOrDefault()
                If checking OrElse main Is Nothing OrElse main.IsDisposed OrElse Not CBool(GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main)) Then Return
                checking = True
                Try
                    If check IsNot Nothing Then check(main)
                Catch ex As Exception
                    failure = ex
                End Try
                If Not main.IsDisposed Then main.Close()
            End Sub
        closer.Start()
        checker.Start()
        Form1.Main()
        closer.Dispose()
        checker.Dispose()
        For Each leftOpen As Form In Application.OpenForms.OfType(Of Form)().ToList()
            leftOpen.Dispose()
        Next
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
        Return messages
    End Function

    ''' <summary>
    ''' Clicks Refresh and lets the form run until the assessment and the check after it are over.
    ''' </summary>
    Public Shared Sub Refresh(form As Form)
        Dim button As Button = CType(form.Controls("RefreshButton"), Button)
        button.PerformClick()
        Do Until button.Enabled OrElse form.IsDisposed
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    Public Shared Function Row(form As Form, name As String) As String
        Return form.Controls(name).Text
    End Function

    ''' <summary>
    ''' The row's icon by its placeholder colour: "pass", "fail" or "warning".
    ''' </summary>
    Public Shared Function Icon(form As Form, name As String) As String
        Dim image As Bitmap = CType(form.Controls(name), PictureBox).Image
        Select Case image.GetPixel(8, 8).ToArgb()
            Case Color.FromArgb(0, 160, 0).ToArgb()
                Return "pass"
            Case Color.FromArgb(208, 0, 0).ToArgb()
                Return "fail"
            Case Color.FromArgb(240, 176, 0).ToArgb()
                Return "warning"
        End Select
        Return image.GetPixel(8, 8).ToString()
    End Function

End Class
End Namespace
