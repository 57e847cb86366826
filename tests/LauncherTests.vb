Imports System.IO
Imports System.Threading
Imports System.Xml.Linq
Imports GTA_IV_launcher_v2
Imports GTA_IV_launcher_v2.My
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs the built program under Mono, as a user starts it, with a home folder of its own.
Public Class StartAndExitTests

    <Fact>
    Public Sub ExitSavesATickedBoxAndEndsTheProgram()
        ' A random folder under the temp path gives each run an empty home, and the Finally block
        ' deletes it even when an assertion fails.
        Dim home = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(home)
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GTAIVlauncherv2.exe") & """") With {.UseShellExecute = False}
        ' Only the started program sees this HOME, so the search for user.config at the end looks
        ' only in this run's folder.
        start.EnvironmentVariables("HOME") = home
        ' Form1 windows shown by other tests stay listed, so the program's window is the new one.
        Dim others = Windows()
        Try
            Using program = Process.Start(start)
                ' Polls every 200 ms for up to 30 seconds; if no new window appears, window stays
                ' Nothing and the NotNull check fails the test.
                Dim deadline = DateTime.Now.AddSeconds(30)
                Dim window As String = Nothing
                While window Is Nothing AndAlso DateTime.Now < deadline
                    Thread.Sleep(200)
                    window = Windows().Except(others).FirstOrDefault()
                End While
                Assert.NotNull(window)
                ' The window is scaled to its font, so the designer's points are scaled with its size.
                Dim size = Xdotool("getwindowgeometry --shell " & window).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                ' Substring(6) and Substring(7) skip "WIDTH=" and "HEIGHT=". A reported width of
                ' 958 gives scaleX 2, so the first click lands at x 64.
                Dim scaleX = CInt(size.Single(Function(l) l.StartsWith("WIDTH=")).Substring(6)) / 479
                Dim scaleY = CInt(size.Single(Function(l) l.StartsWith("HEIGHT=")).Substring(7)) / 313
                ' The click at designer point (32, 20) is expected to tick the box saved as gtaiv,
                ' and the click at (403, 289) to end the program, as the checks below require.
                Xdotool(String.Format("mousemove --window {0} {1} {2} click 1", window, CInt(32 * scaleX), CInt(20 * scaleY)))
                Xdotool(String.Format("mousemove --window {0} {1} {2} click 1", window, CInt(403 * scaleX), CInt(289 * scaleY)))
                ' The program must end by itself within 30 seconds and return exit code 0.
                Assert.True(program.WaitForExit(30000))
                Assert.Equal(0, program.ExitCode)
            End Using
            ' Single fails if the program wrote no user.config or wrote more than one.
            Dim saved = XDocument.Load(Directory.GetFiles(home, "user.config", SearchOption.AllDirectories).Single())
            Assert.Equal("True", saved.Descendants("setting").Single(Function(s) s.@name = "gtaiv").Value)
        Finally
            Directory.Delete(home, True)
        End Try
    End Sub

    Private Shared Function Windows() As String()
        ' Returns one window id per output line; with no match the array is empty.
        Return Xdotool("search --onlyvisible --name ""GTA IV Launcher v2""").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Private Shared Function Xdotool(arguments As String) As String
        Dim start As New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using tool = Process.Start(start)
            ' Reading standard output before waiting keeps xdotool from stalling on a full pipe
            ' while WaitForExit blocks.
            Dim output = tool.StandardOutput.ReadToEndAsync()
            Assert.True(tool.WaitForExit(30000), "xdotool " & arguments)
            Return output.Result
        End Using
    End Function
End Class

' Shows Form1 in this process; the launched programs are the stand-ins under /Program Files (x86).
Public Class Form1Tests

    ''' <summary>
    ''' Names, the boxes from Boxes and StandIns share one order, so index i links a setting, its
    ''' box and its path.
    ''' </summary>
    Private Shared ReadOnly Names As String() = {"gtaiv", "eflc", "playclaw", "steam"}
    Private Shared ReadOnly StandIns As String() = {
        "/Program Files (x86)/Steam/steamapps/common/Grand Theft Auto IV/GTAIV/LaunchGTAIV.exe",
        "/Program Files (x86)/Steam/steamapps/common/Grand Theft Auto IV Episodes from Liberty City/EFLC/LaunchEFLC.exe",
        "/Program Files (x86)/PlayClaw4/PlayClaw4.exe",
        "/Program Files (x86)/Steam/steam.exe"}
    ''' <summary>
    ''' LaunchedSince reads each line of this log as a process id, a space, then the launched path.
    ''' </summary>
    Private Const LaunchLog = "/tmp/launched-stand-ins.log"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test begins with all four settings
    ''' False.
    ''' </summary>
    Public Sub New()
        SetAll(False)
    End Sub

    Private Shared Sub SetAll(value As Boolean)
        For Each name In Names
            Settings(name) = value
        Next
    End Sub

    Private Shared Function Boxes(form As Form1) As CheckBox()
        Return {form.CheckBox1, form.CheckBox2, form.CheckBox3, form.CheckBox4}
    End Function

    Private Shared Function LogLines() As String()
        ' A missing log counts as zero lines, so before is 0 when nothing has launched yet.
        Return If(File.Exists(LaunchLog), File.ReadAllLines(LaunchLog), New String() {})
    End Function

    ' Waits for the stand-ins to write, then gives any others time to write too.
    Private Shared Function LaunchedSince(before As Integer, count As Integer) As String()
        Dim deadline = DateTime.Now.AddSeconds(10)
        ' With before 10 and count 4, this waits until the log has 14 lines or 10 seconds pass.
        While LogLines().Length < before + count AndAlso DateTime.Now < deadline
            Thread.Sleep(50)
        End While
        ' The extra half second lets an unexpected launch reach the log, where the equality check
        ' catches it.
        Thread.Sleep(500)
        ' Each line starts with the stand-in's process id, which gives the order they were started in.
        Return LogLines().Skip(before).Select(Function(l) l.Trim().Split({" "c}, 2)).
            OrderBy(Function(l) CInt(l(0))).Select(Function(l) l(1)).ToArray()
    End Function

    <Fact>
    Public Sub EachBoxSetsAndClearsItsOwnSetting()
        Using form As New Form1()
            form.Show()
            ' Ticking box i must set only setting i, and unticking it must clear it again.
            For i = 0 To 3
                Boxes(form)(i).Checked = True
                For j = 0 To 3
                    Assert.Equal(i = j, CBool(Settings(Names(j))))
                Next
                Boxes(form)(i).Checked = False
                Assert.False(CBool(Settings(Names(i))))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ASavedTrueTicksItsBoxOnLoad()
        Dim before = LogLines().Length
        For i = 0 To 3
            SetAll(False)
            Settings(Names(i)) = True
            Using form As New Form1()
                form.Show()
                Dim ticked = i
                ' ticked keeps this pass's value of i for the lambda.
                Assert.Equal(Enumerable.Range(0, 4).Select(Function(j) j = ticked), Boxes(form).Select(Function(b) b.Checked))
            End Using
        Next
        ' Each load with one ticked box launches that program, so the four loads give the four
        ' paths in StandIns order.
        Assert.Equal(StandIns, LaunchedSince(before, 4))
    End Sub

    <Fact>
    Public Sub EachLaunchButtonStartsItsOwnStandIn()
        Using form As New Form1()
            form.Show()
            ' The buttons are listed as Button1, Button4, Button3, Button2 so that position i
            ' matches StandIns(i).
            Dim buttons = {form.Button1, form.Button4, form.Button3, form.Button2}
            For i = 0 To 3
                Dim before = LogLines().Length
                buttons(i).PerformClick()
                Assert.Equal({StandIns(i)}, LaunchedSince(before, 1))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub StartUpStartsEveryTickedProgramInOrder()
        ' With every box ticked, one load is expected to start all four programs, ordered by
        ' process id as in StandIns.
        SetAll(True)
        Dim before = LogLines().Length
        Using form As New Form1()
            form.Show()
        End Using
        Assert.Equal(StandIns, LaunchedSince(before, 4))
    End Sub

    <Fact>
    Public Sub StartUpSkipsAMissingProgramSilently()
        SetAll(True)
        ' The Finally block moves the file back even on failure, so later tests still find it.
        File.Move(StandIns(0), StandIns(0) & ".aside")
        Try
            Dim before = LogLines().Length
            Using form As New Form1()
                form.Show()
                ' Only Form1 is open, so no message box or other form appeared for the missing
                ' file.
                Assert.Single(Application.OpenForms)
            End Using
            ' The remaining three paths must still launch, in their usual order.
            Assert.Equal(StandIns.Skip(1), LaunchedSince(before, 3))
        Finally
            File.Move(StandIns(0) & ".aside", StandIns(0))
        End Try
    End Sub
End Class
