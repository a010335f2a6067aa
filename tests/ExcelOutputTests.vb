Imports System.Data
Imports System.IO
Imports System.Reflection
Imports Xunit
Imports microSHAKE_3D
Imports CheckHasp.CheckHasp

' Results > Excel (004_microSHAKE3D): the sheets DialogOutChart builds through the Excel stand-in,
' and the item lists OutputContents offers for an output. Both work on the module globals
' (outData, inputData), so they share the collection of the other 004 tests.
<Collection("microSHAKE3D input data")>
Public Class ExcelOutputTests

    Public Sub New()
        ' Tests start behind the licence check, as the program does after a licence that passed.
        ModuleMS3D.LimitToFunction(CheckHaspError.NoError)
        Global.microSHAKE_3D.My.MyProject.Forms.MS3DMain.selLang = "en-US"
        DefinitionOutput.outData = SmallOutput()
        ' Layer thicknesses for the depths of the maximum-response profile.
        DefinitionInputData.inputData.op02.ML = "2"
        ReDim DefinitionInputData.inputData.op02.Layer(2)
        DefinitionInputData.inputData.op02.Layer(1).HL = "2"
        DefinitionInputData.inputData.op02.Layer(2).HL = "3"
    End Sub

    ' Two steps of each kind; two waves differ only in the sign of nc5 (E+F and 2E), one wave and
    ' one profile have a base layer (nc1 4 and 204).
    Private Shared Function SmallOutput() As DefinitionOutput.MS3Output
        Dim out As New DefinitionOutput.MS3Output
        out.Initialize()
        out.solv_ver = 23
        ReDim out.wave(3), out.spec(1), out.ampl(1), out.maxr(2)
        With out.wave(1) : .nc1 = 1 : .nc2 = 1 : .nc5 = 1 : .nsize = 2 : .dt = 0.01 : .y = {0, 12.5F, -7.25F} : .ymax1 = 12.5 : .ymin1 = -7.25 : End With
        With out.wave(2) : .nc1 = 1 : .nc2 = 1 : .nc5 = -1 : .nsize = 2 : .dt = 0.01 : .y = {0, 1, 2} : End With
        With out.wave(3) : .nc1 = 4 : .nc2 = 1 : .nc5 = 1 : .nc6 = -2 : .nsize = 2 : .dt = 0.01 : .y = {0, 1, 2} : End With
        With out.spec(1) : .nc1 = 11 : .nc2 = 1 : .nc5 = 1 : .dump = 0.05 : .nsize = 2 : .x = {0, 0.1F, 1} : .y = {0, 250, 300} : End With
        With out.ampl(1) : .nc2 = 1 : .nc3 = 1 : .nc5 = 1 : .nc6 = -2 : .nsize = 2 : .dt = 0.5 : .y = {0, 1, 2.5F} : .z = {0, 0.1F, 0.2F} : End With
        For i As Integer = 1 To 2
            out.maxr(i).n = 2
            out.maxr(i).Initialize()
            out.maxr(i).nc1 = If(i = 1, 201, 204)
            out.maxr(i).i1(1) = 1 : out.maxr(i).i1(2) = 2 : out.maxr(i).i2(1) = 1
            out.maxr(i).rslt(1, 1) = 100 : out.maxr(i).rslt(1, 2) = 80 : out.maxr(i).rslt(2, 1) = 5 : out.maxr(i).rslt(2, 2) = 4
        Next
        out.mat.ml = 3
        out.mat.Initialize()
        out.mat.lrec = 1
        With out.mat.layer(1) : .i_ = 1 : .H = 2 : .vs = 150 : End With
        With out.mat.layer(2) : .i_ = 2 : .H = 3 : .vs = 300 : End With
        Return out
    End Function

    <Fact>
    Public Sub ExcelOutput_EachKindsSheetHoldsItsNamesUnitsAndValues()
        Dim started As Date = Date.Now.AddSeconds(-1)
        Dim dlg As DialogOutChart = Global.microSHAKE_3D.My.MyProject.Forms.DialogOutChart
        Using f As New OutputContents
            f.Show()
            ' As OutputContents' OK hands them over: a waveform, a spectrum, an amplification, the
            ' absolute acceleration profile (rslt row 1) and the converged Vs (property 10).
            dlg.selectedItems = {"1,1", "2,1", "3,1", "4,1,1", "5,10"}
            ' Should the worker thread die, the dialog is closed after a while, so the test fails
            ' instead of waiting.
            Using guard As New System.Windows.Forms.Timer With {.Interval = 20000, .Enabled = True}
                AddHandler guard.Tick, Sub() dlg.Close()
                Assert.Equal(DialogResult.OK, dlg.ShowDialog())
            End Using
        End Using

        ' Made visible, the Excel stand-in wrote each sheet as CSV into a new folder.
        Dim book As DirectoryInfo = New DirectoryInfo(Path.Combine(Path.GetTempPath(), "Excel")).GetDirectories("*-Book1").
            Where(Function(d) d.CreationTime >= started).OrderBy(Function(d) d.CreationTime).Last()
        Dim sheets As Dictionary(Of String, String()) = book.GetFiles("*.csv").Select(Function(f) File.ReadAllLines(f.FullName)).
            Where(Function(l) l.Length > 0).ToDictionary(Function(l) l(0).Split(","c)(0), Function(l) l.Skip(1).Select(Function(r) r.TrimEnd(","c)).ToArray())
        book.Delete(True)
        Dim expected As New Dictionary(Of String, String()) From {
            {DefinitionOutput.GetItemFromID(DefinitionOutput.u07Name, "1"), {DefinitionOutput.GetItemFromID(DefinitionOutput.unitWave, "x"), "0.01,12.5", "0.02,-7.25"}},
            {DefinitionOutput.GetItemFromID(DefinitionOutput.u07Name, "2"), {DefinitionOutput.GetItemFromID(DefinitionOutput.unitSpec, "x"), "0.1,250", "1,300"}},
            {DefinitionOutput.GetItemFromID(DefinitionOutput.u07Name, "3"), {DefinitionOutput.GetItemFromID(DefinitionOutput.unitAmpl, "x"), "0,1,0.1", "0.5,2.5,0.2"}},
            {DefinitionOutput.GetItemFromID(DefinitionOutput.u07Name, "4"), {Global.microSHAKE_3D.My.Resources.Resources.strLayNo, "1,100,0,5.0000", "2,80,-2,4.0000"}},
            {DefinitionOutput.GetItemFromID(DefinitionOutput.u07Name, "5"), {Global.microSHAKE_3D.My.Resources.Resources.strLayNo, "1,150,-1", "2,300,-3.5"}}}
        For Each kind In expected
            Dim rows As String() = sheets(kind.Key)
            ' Row 2 starts with the X name and unit; then the data rows.
            Assert.StartsWith(kind.Value(0) & ",", rows(0))
            Assert.Equal(kind.Value.Skip(1), rows.Skip(1))
        Next
    End Sub

    ' Walks NextComboItem from combo 0 with the IDs a user picks (nc1, nc2, signs of nc5 and nc6),
    ' noting each combo it fills, then lists the records SetListItem offers for them.
    <Theory>
    <InlineData(1, 1, 1, 0, "1 2 5 99", "1,1")>
    <InlineData(1, 4, 1, -1, "1 2 5 6 99", "1,3")>
    <InlineData(2, 11, 1, 0, "1 2 5 99", "2,1")>
    <InlineData(3, 0, 1, -1, "2 5 6 99", "3,1")>
    <InlineData(4, 201, 1, 0, "1 5 99", "4,1,1 4,1,3 4,1,5 4,1,7")>
    <InlineData(4, 204, 1, 1, "1 5 6 99", "4,2,1 4,2,3 4,2,5 4,2,7")>
    <InlineData(5, 0, 0, 0, "99", "5,5 5,6 5,7 5,10 5,11")>
    Public Sub OutputContents_ComboChainAndItemList(kind As Integer, nc1 As Integer, nc5 As Integer, nc6 As Integer, chain As String, keys As String)
        Using f As New OutputContents
            f.Show()
            Dim nextCombo As MethodInfo = GetType(OutputContents).GetMethod("NextComboItem", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim nc As Integer() = {kind, nc1, 1, 0, 0, nc5, nc6}
            Dim args As Object() = {0, nc, DefinitionOutput.outData.solv_ver}
            Dim filled As New List(Of Integer)
            Do
                filled.Add(CInt(nextCombo.Invoke(f, args)))
                If filled.Last() <> 99 Then Assert.True(f.Controls("ComboItem" & filled.Last()).Enabled)
                args(0) = filled.Last()
            Loop Until filled.Last() = 99
            Assert.Equal(chain, String.Join(" ", filled))

            GetType(OutputContents).GetMethod("SetListItem", BindingFlags.NonPublic Or BindingFlags.Instance).
                Invoke(f, {f.ListItem, args(1), DefinitionOutput.outData})
            Dim listed = CType(f.ListItem.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Index")))
            Assert.Equal(keys, String.Join(" ", listed))
        End Using
    End Sub

End Class
