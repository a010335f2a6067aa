Imports System.IO
Imports System.Reflection
Imports Xunit
Imports microSHAKE_3D
Imports CheckHasp.CheckHasp

' Analysis > Run (RunSolver.RunProgram on the solver stand-in) and Results > List (CheckReadU07,
' ReadOutput, OutputList), behind the licence check as the program runs them after one that passed.
' They work on the module globals, so they run in the collection of the other 004 tests.
<Collection("microSHAKE3D input data")>
Public Class RunSolverTests
    Implements IDisposable

    Private ReadOnly dirs As New List(Of String)

    Public Sub Dispose() Implements IDisposable.Dispose
        dirs.ForEach(Sub(d) Directory.Delete(d, True))
    End Sub

    ' The program starts ms3slv.exe from its own folder; the tests run from their own output folder,
    ' so they take the stand-in built into the root bin/ beside the programs (CodeBase: not the shadow copy).
    Private Shared ReadOnly SolverExe As String =
        Path.GetFullPath(Path.Combine(Path.GetDirectoryName(New Uri(GetType(RunSolverTests).Assembly.CodeBase).LocalPath), "..", "..", "..", "..", "bin", "ms3slv.exe"))

    ' A three-layer column (two soil layers on a base) with Vs, 1.5 Vs and 3 Vs, the input at the
    ' base as 2E, and a 400-step wave file beside it
    Private Function MakeInput(ByVal vs As Double, Optional ByVal waveFile As String = "wave.txt", Optional ByVal layers As Integer = 3) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "ms3slv_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        dirs.Add(dir)
        Dim wave As New List(Of String) From {"sine pulse, gal"}
        For i As Integer = 0 To 399 Step 8
            wave.Add(String.Concat(Enumerable.Range(i, 8).Select(Function(k) (100 * Math.Sin(4 * Math.PI * k * 0.01) * Math.Exp(-(k * 0.01 - 1.5) ^ 2)).ToString("0.0000").PadLeft(10))))
        Next
        File.WriteAllLines(Path.Combine(dir, "wave.txt"), wave)
        Dim lines As New List(Of String) From {
            "*", String.Format("{0,5}{1,25}{2,10}{3,5}", 512, "", "9.8", 0),
            "OPT 1", String.Format("{0,5}{1,5}{2,10}{3,10}{4}", 400, 512, "0.01", "50", "test"),
            String.Format("{0,5}{1}", 1, waveFile), String.Format("{0,10}{1,10}{2,5}{3}", "", "", 1, "(8F10.4)"),
            "    0", "", "    0", "",
            "OPT 2", String.Format("{0,5}{1,5}", "", layers)}
        For i As Integer = 1 To 3
            lines.Add(String.Format("{0,5}{1,5}{2,10}{3,10}{4,10}{5,10}{6,10}{7,10}", i, 0, {"5.0", "10.0", "0.0"}(i - 1), "18.0", "", vs * {1, 1.5, 3}(i - 1), "0.45", "0.05"))
        Next
        lines.AddRange({"OPT 3", "    3    0", "OPT 4", "    1    1       5.0      0.65"})
        Dim ms3 As String = Path.Combine(dir, "site.ms3")
        File.WriteAllLines(ms3, lines)
        Return ms3
    End Function

    ' Runs the solver as DialogRunning does and reads its result as Results > List does
    Private Shared Function RunAndRead(ByVal ms3 As String) As DefinitionOutput.MS3Output
        RunSolver.solvExe = SolverExe
        Assert.Equal(0, RunSolver.RunProgram(RunSolver.solvExe, ms3, True, ProcessWindowStyle.Hidden))
        Assert.True(ReadBinaryOutput.ReadOutput(Path.ChangeExtension(ms3, DefinitionOutput.U07Ext)))
        Return DefinitionOutput.outData
    End Function

    ' Maximum of code nc1 for E+F (+) or 2E (-), X row, at layer m
    Private Shared Function MaxOf(ByVal o As DefinitionOutput.MS3Output, ByVal nc1 As Integer, ByVal sign As Integer, ByVal m As Integer) As Single
        Dim r = o.maxr.First(Function(x) x.nc1 = nc1 AndAlso x.n > 0 AndAlso Math.Sign(x.i1(1)) = sign)
        Return r.rslt(1, m)
    End Function

    <Fact>
    Public Sub RunProgram_SolverWritesU07_WithTheColumnsLayersAndMaxima()
        Dim ms3 As String = MakeInput(200)
        Dim soft As DefinitionOutput.MS3Output = RunAndRead(ms3)
        Assert.Equal(3, soft.mat.ml)
        Assert.Equal(200.0F, soft.mat.layer(1).vs, 1)
        Assert.Equal(3, soft.maxr.First(Function(x) x.nc1 = 101).n)
        ' the 2E motion at the input layer is the input wave itself: its peak is the file's peak
        Dim peak As Double = File.ReadAllLines(Path.Combine(Path.GetDirectoryName(ms3), "wave.txt")).Skip(1) _
            .SelectMany(Function(l) Enumerable.Range(0, 8).Select(Function(k) Math.Abs(Val(l.Substring(k * 10, 10))))).Max()
        Assert.Equal(peak, MaxOf(soft, 101, -1, 3), 1)
        Dim softDsp As Single = MaxOf(soft, 103, 1, 1)
        ' a stiffer column moves less at the surface
        Dim stiff As DefinitionOutput.MS3Output = RunAndRead(MakeInput(400))
        Assert.Equal(400.0F, stiff.mat.layer(1).vs, 1)
        Assert.True(MaxOf(stiff, 103, 1, 1) < softDsp)
    End Sub

    <Fact>
    Public Sub RunProgram_BadInput_ExitsWithAnErrFileGivingTheReason()
        For Each c As Tuple(Of String, String) In {Tuple.Create(MakeInput(200, "missing.txt"), "wave file not found"),
                                                   Tuple.Create(MakeInput(200, layers:=0), "no layers")}
            Dim rc As Integer = RunSolver.RunProgram(SolverExe, c.Item1, True)
            Assert.DoesNotContain(rc, {0, 100, -10})
            Assert.Contains(c.Item2, String.Join(" ", ModuleMS3D.ReadTextFileInStringArray(Path.ChangeExtension(c.Item1, DefinitionOutput.errExt))))
            Assert.False(File.Exists(Path.ChangeExtension(c.Item1, DefinitionOutput.U07Ext)))
        Next
    End Sub

    ' Analysis > Run's dialog: the solver's end closes it with OK on the window's own thread; Cancel
    ' closes it at once and stops the solver (here sh running a long sleep), keeping Cancel and 100.
    <Fact>
    Public Sub DialogRunning_SolverEndClosesWithOK_CancelStays()
        OpenInput()
        RunSolver.solvExe = SolverExe
        RunSolver.solvRtn = 255
        Dim closingThread As Integer
        Using dlg As New DialogRunning(), pump As New Timer With {.Interval = 500, .Enabled = True}
            AddHandler dlg.FormClosing, Sub() closingThread = Threading.Thread.CurrentThread.ManagedThreadId
            Assert.Equal(DialogResult.OK, dlg.ShowDialog())
        End Using
        Assert.Equal(Threading.Thread.CurrentThread.ManagedThreadId, closingThread)
        Assert.Equal(0, RunSolver.solvRtn)

        DefinitionInputData.inputDataFile = Path.Combine(dirs(0), "slow.sh")
        File.WriteAllText(DefinitionInputData.inputDataFile, "exec sleep 30" & vbLf)
        RunSolver.solvExe = "/bin/sh"
        RunSolver.solvProc = Nothing
        Using dlg As New DialogRunning(), tmr As New Timer With {.Interval = 100}
            AddHandler tmr.Tick, Sub() If RunSolver.solvProc IsNot Nothing Then dlg.ButtonCancel.PerformClick()
            tmr.Start()
            Assert.Equal(DialogResult.Cancel, dlg.ShowDialog())
            tmr.Stop()
            Assert.True(RunSolver.solvProc.WaitForExit(5000))
            Threading.Thread.Sleep(500)
            Application.DoEvents()
            Assert.Equal(DialogResult.Cancel, dlg.DialogResult)
        End Using
        Assert.Equal(100, RunSolver.solvRtn)
    End Sub

    <Fact>
    Public Sub CheckReadU07_RefusesMissingOlderAndNonKS1Results()
        Dim ms3 As String = OpenInput()
        Dim u07 As String = Path.ChangeExtension(ms3, DefinitionOutput.U07Ext)
        Using main As New MS3DMain(), boxes As New ModalBoxes(answer:=True)
            Dim check = Function() CBool(GetType(MS3DMain).GetMethod("CheckReadU07", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {ms3, True}))
            ReadBinaryOutput.isOutputRead = False
            Assert.False(check())
            Assert.Equal(0, RunSolver.RunProgram(SolverExe, ms3, True))
            File.SetLastWriteTime(u07, File.GetLastWriteTime(ms3).AddMinutes(-1))
            Assert.False(check())
            File.SetLastWriteTime(u07, File.GetLastWriteTime(ms3).AddMinutes(1))
            DefinitionInputData.inputData.op04.KS = "0"
            Assert.False(check())
            DefinitionInputData.inputData.op04.KS = "1"
            Assert.True(check())
            Assert.Equal({Global.microSHAKE_3D.My.Resources.Resources.errMsgNotFoundU07,
                          Global.microSHAKE_3D.My.Resources.Resources.errMsgOldU07,
                          Global.microSHAKE_3D.My.Resources.Resources.errMsgNoMatData}, boxes.Errors)
        End Using
    End Sub

    <Fact>
    Public Sub OutputList_ListsEachLayersDepthVsAndDampingFromTheU07()
        Dim ms3 As String = OpenInput()
        Dim o As DefinitionOutput.MS3Output = RunAndRead(ms3)
        Global.microSHAKE_3D.My.MyProject.Forms.MS3DMain.selLang = "en-US"
        DefinitionOutput.outputFile = Path.ChangeExtension(ms3, DefinitionOutput.U07Ext)
        Using frm As New OutputList()
            ' as MenuList_Click sets it
            frm.gtt = CSng(DefinitionInputData.inputData.init.GTT)
            frm.op02 = DefinitionInputData.inputData.op02
            frm.op03 = DefinitionInputData.inputData.op03
            frm.mat = o.mat
            frm.Show()
            Dim lines() As String = frm.TextOutList.Text.Split({vbCrLf}, StringSplitOptions.None)
            Assert.Equal(3 + 2 * 3, lines.Length)
            Assert.Contains(" 5.00 ", lines(5))
            ' the input layer (3, 2E) and the base
            Assert.StartsWith(" 2E -> ", lines(7))
            Assert.Contains(" 15.00 ", lines(7))
            Assert.StartsWith(Global.microSHAKE_3D.My.Resources.Resources.txtBaseLayer, lines(8).TrimStart())
            ' layer 1: No., H, unit weight, curve, Vs input/final, h input/final, strains, changes
            Dim t() As String = lines(4).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal({"1", "5.00", "18.00", "0", "200.00", "200.00", "0.05", "0.05"}, t.Take(8))
            Assert.True(Val(t(8)) > 0)
            Assert.Equal(Val(t(8)) * 0.65, Val(t(9)), 3)
            frm.Close()
        End Using
    End Sub

    ' File > Open of a made input, behind a licence check that passed
    Private Function OpenInput() As String
        ModuleMS3D.LimitToFunction(CheckHaspError.NoError)
        Dim ms3 As String = MakeInput(200)
        DefinitionInputData.setOption = New Byte(0) {}
        Assert.True(ReadInputDataMS3.ReadInputData(ms3, DefinitionInputData.setOption))
        DefinitionInputData.inputDataFile = ms3
        Return ms3
    End Function

End Class
