Imports System.IO
Imports CheckHasp.CheckHasp

''' <summary>
''' Helpers shared by the forms and readers: licence limits, option list, text file, message boxes
''' and small checks.
''' </summary>
Module ModuleMS3D

    ''' <summary>
    ''' Nothing when licensed. Under a trial it holds strTrial, which is appended to the title.
    ''' </summary>
    Friend isTrial As String

    ' 上限値（ライセンスあり / 試用版）
    Private Const MaxMaNumFull As Integer = 32768
    Private Const MaxLayerNumTrial As Short = 10
    Private Const MaxMaNumTrial As Integer = 4096
    ' パス長の上限（MAX_PATH 260 から終端の 1 文字を除く）
    Private Const MaxPathLen As Integer = 259

    ''' <summary>
    ''' Sets the limits the licence check result allows. NoError gives the full limits; the other
    ''' results that let the program start run it as a trial with smaller limits.
    ''' </summary>
    ''' <param name="result">Result of the licence check</param>
    ''' <remarks></remarks>
    Friend Sub LimitToFunction(ByVal result As CheckHaspError)
        Select Case result
            Case CheckHaspError.NoError
                isTrial = Nothing
                DefinitionInputData.MaxLayerNum = DefinitionInputData.MskMaxLayerNum
                DefinitionInputData.MaxMaNum = MaxMaNumFull
            Case Else
                isTrial = My.Resources.strTrial
                DefinitionInputData.MaxLayerNum = MaxLayerNumTrial
                DefinitionInputData.MaxMaNum = MaxMaNumTrial
        End Select
    End Sub

    ''' <summary>
    ''' オプション番号を追加（既にあれば何もしない）。要素 0 は空き。
    ''' </summary>
    ''' <param name="options">Array of Op No.</param>
    ''' <param name="opNo">Op No.</param>
    ''' <remarks></remarks>
    Friend Sub AddOptionNo(ByRef options() As Byte, ByVal opNo As Byte)
        If Array.IndexOf(options, opNo, 1) <> -1 Then Exit Sub
        ReDim Preserve options(options.Length)
        options(options.Length - 1) = opNo
    End Sub

    ''' <summary>
    ''' テキストファイルの全行を読む（空行も残す）。Shift-JIS.
    ''' </summary>
    Friend Function ReadTextFileInStringArray(ByVal fileName As String) As String()
        Return File.ReadAllLines(fileName, System.Text.Encoding.GetEncoding("Shift-JIS"))
    End Function

    ''' <summary>
    ''' 文字列 s を n 回繰り返す
    ''' </summary>
    Friend Function RepeatChr(ByVal s As String, ByVal n As Integer) As String
        Return String.Concat(Enumerable.Repeat(s, n))
    End Function

#Region " Message box "
    Friend Sub ShowErrorMessageBox(ByVal text As String)
        MessageBox.Show(text, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Friend Sub ShowInfoMessageBox(ByVal text As String)
        MessageBox.Show(text, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Friend Sub ShowWarningMessageBox(ByVal text As String)
        MessageBox.Show(text, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Friend Function ShowQuestionMessageBox(ByVal text As String, ByVal buttons As MessageBoxButtons) As MsgBoxResult
        Return MessageBox.Show(text, My.Application.Info.Title, buttons, MessageBoxIcon.Question)
    End Function
#End Region

    ''' <summary>
    ''' コントロール名の baseName に続く番号を返す。例: "TextMin3" と "TextMin" で 3.
    ''' </summary>
    Friend Function GetIndexFromControl(ByVal sender As Object, ByVal baseName As String) As Integer
        Dim name As String = sender.Name
        Return CInt(name.Substring(baseName.Length, name.Length - baseName.Length))
    End Function

    ''' <summary>
    ''' 配列の最大値と最小値
    ''' </summary>
    Friend Sub GetMaxMinSingleValue(ByVal values() As Single, ByRef max As Single, ByRef min As Single)
        max = values.Max()
        min = values.Min()
    End Sub

    ''' <summary>
    ''' 波形ファイルがあるか。相対パスは入力ファイルのフォルダ（ソルバの作業フォルダ）から見る。
    ''' </summary>
    Friend Function CheckWaveFile(ByVal waveFile As String, ByVal inputFile As String) As Boolean
        If inputFile <> Nothing AndAlso waveFile <> Nothing AndAlso Not Path.IsPathRooted(waveFile) Then
            waveFile = Path.Combine(Path.GetDirectoryName(inputFile), waveFile)
        End If
        Return File.Exists(waveFile)
    End Function

    ''' <summary>
    ''' パスが長すぎれば errMsgPathLen を表示して False.
    ''' </summary>
    Friend Function CheckPathLen(ByVal fileName As String) As Boolean
        If Len(fileName) <= MaxPathLen Then Return True
        ShowErrorMessageBox(My.Resources.errMsgPathLen)
        Return False
    End Function

End Module
