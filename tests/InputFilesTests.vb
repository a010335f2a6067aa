Imports System.IO
Imports Xunit
Imports microSHAKE_3D
Imports CheckHasp.CheckHasp

' The .ms3 and .msk readers on options 9, 15, 16 and 17. The readers work on the module globals
' (DefinitionInputData), so these tests run in the collection of MainCoreTests.
<Collection("microSHAKE3D input data")>
Public Class InputFilesTests
    Implements IDisposable

    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "ms3files_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(dir)
        ModuleMS3D.LimitToFunction(CheckHaspError.NoError)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(dir, True)
    End Sub

    Private Function MakeFile(name As String, lines As String()) As String
        Dim file As String = Path.Combine(dir, name)
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    ' Option 16 with a blank KEYMAX field, option 17 whose card has a reference type in columns
    ' 11-15, as option 19 has, and option 15 ended by a negative LIN.
    <Fact>
    Public Sub ReadMs3_Op16BlankKeymaxOp17AndOp15Terminator()
        Dim ms3 As String = MakeFile("site.ms3", {
            " 2048                                9.8    0",
            "OPT 1",
            "  100 2048      0.01      25.0TEST WAVE",
            "    1wave.txt",
            "       1.0       0.0    0(8F10.3)",
            "    0", "", "    0", "",
            "OPT 2",
            "         3     SITE A                                                   1.0  100",
            "    1    0       2.0      18.0       0.0     150.0     450.0      0.02    0.02 1",
            "    2    0       3.0      19.0       0.0     250.0     750.0      0.02    0.02 1",
            "    3    0       0.0      20.0       0.0     400.0    1200.0      0.01    0.01 1",
            "OPT 3", "    3    0",
            "OPT 4", "    1    8      0.05      0.65    0    0    0",
            "OPT16",
            "    2     ",
            "    1    2",
            "    0    0",
            "OPT17",
            "    2    0    1",
            "    1    2",
            "    0    1",
            "    1    1",
            "OPT15",
            "   -1"})
        DefinitionInputData.setOption = New Byte(0) {}
        Assert.True(ReadInputDataMS3.ReadInputData(ms3, DefinitionInputData.setOption))
        With DefinitionInputData.inputData
            Assert.Equal({"1", "2"}, .op16op21(2).LLL.Skip(1))
            Assert.Equal({"1"}, .op17(1).LL5.Skip(1))
            Assert.Equal({"2"}, .op17(2).LL5.Skip(1))
        End With
    End Sub

    ' Option 9 with eight depths, six on a card, and option 15 ended by a negative LIN.
    <Fact>
    Public Sub ReadMsk_Op09EightDepthsAndOp15Terminator()
        Dim msk As String = MakeFile("site.msk", {
            " 2048                        0",
            "OPT 1",
            "  100 2048      0.01TEST WAVE               0    0(8F10.3)                0",
            "       1.0       0.0      25.0wave.txt",
            "OPT 2",
            "    0    2    0SITE B",
            "    1 0       0       2.0       0.0      0.02      18.0     150.0       1.0  1.0SAND",
            "    2 0       0       0.0       0.0      0.01      20.0     400.0       1.0  1.0ROCK",
            "OPT 9",
            "    1    0",
            "    8    1    0    0    0  100       0.0      10.0",
            "       1.0       2.0       3.0       4.0       5.0       6.0",
            "       7.0       8.0",
            "OPT15",
            "    2    0    1    0    1       0.0",
            "OPT15",
            "   -1"})
        DefinitionInputData.setOption = New Byte(0) {}
        Assert.True(ReadInputDataMSK.ReadMskInputData(msk, DefinitionInputData.setOption))
        With DefinitionInputData.inputData
            Assert.Equal({"1", "2", "3", "4", "5", "6", "7", "8"}, .op09(1).ZLD.Skip(1))
            Assert.Equal(1, .op15.Length - 1)
        End With
    End Sub

End Class
