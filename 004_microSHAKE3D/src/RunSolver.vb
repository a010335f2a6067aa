''' <summary>
''' Checks whether required input options were read and launches external programs, returning each
''' one's exit code. CheckNecessaryOption searches the option-code array from index 1 onward and
''' uses option 02's layer count and layer values. RunProgram starts either an ordinary program,
''' with the given arguments and window style, or the solver. The solver runs with no window, with
''' its working directory set to the input file's folder, and with the quoted input path as its
''' argument. It is kept in the shared solvProc field while it runs, and the caller blocks until the
''' process exits.
''' </summary>
Module RunSolver

    ''' <summary>ソルバの実行ファイル</summary>
    Friend solvExe As String =
        System.IO.Path.Combine(My.Application.Info.DirectoryPath, "ms3slv.exe")
    ''' <summary>ソルバの結果（コード）</summary>
    Friend solvRtn As Integer
    ''' <summary>起動したソルバのプロセス（キャンセル用）</summary>
    Friend solvProc As Process

    ''' <summary>
    ''' 必須オプションを入力したか？
    ''' </summary>
    ''' <param name="op">読込んだオプション番号のコード</param>
    ''' <param name="op02">オプション02の設定内容</param>
    ''' <returns>未入力があればFalse</returns>
    Friend Function CheckNecessaryOption(ByVal op() As Byte,
                                         ByVal op02 As DefinitionInputData.Option02) _
                                         As Boolean
        'オプション01
        If Array.IndexOf(op, CByte(1), 1) = -1 Then Return False
        'オプション02
        If Array.IndexOf(op, CByte(2), 1) = -1 Then Return False
        'オプション03
        If Array.IndexOf(op, CByte(3), 1) = -1 Then Return False
        'オプション04
        For i As Integer = 1 To CInt(op02.ML)
            With op02.Layer(i)
                ' A layer with a numeric, nonzero JCARV0 ends the scan, and the checks for codes 4
                ' and 8 still apply. If no layer from 1 to ML has one, the function returns True
                ' at the last layer and skips those two checks. With ML = 0 the loop does not run.
                If IsNumeric(.JCARV0) AndAlso .JCARV0 <> 0 Then Exit For
                'オプション04の入力がない場合，
                'オプション05.6カード1のV0が入力されているか？
                If i = CInt(op02.ML) Then Return True
            End With
        Next
        'オプション04，オプション05(05.6カード1はデフォルト設定)，以外の必須オプション
        'オプション24
        If Array.IndexOf(op, CByte(4), 1) = -1 Then Return False
        'オプション99
        If Array.IndexOf(op, CByte(8), 1) = -1 Then Return False
        Return True
    End Function
    Friend Const txtDot As String = "..."

    ''' <summary>
    ''' 実行
    ''' </summary>
    ''' <param name="exeName">実行ファイル</param>
    ''' <param name="strArg">引数（exe/batファイルへの入力ファイル名）</param>
    ''' <param name="isSolv">TRUE:microShaekSolver.exeの場合</param>
    ''' <param name="winStyle">ウィンドウの表示指定 省略できる（省略した場合は標準）</param>
    ''' <returns>プロセスを返す</returns>
    Friend Function RunProgram(ByVal exeName As String,
                               ByVal strArg As String,
                               ByVal isSolv As Boolean,
                               Optional ByVal winStyle As ProcessWindowStyle = ProcessWindowStyle.Hidden) _
                               As Integer
        Dim isTrue As Boolean = True
        Dim ret As Integer
        Dim proc As New Process 'プロセスの実行
        With proc
            .StartInfo.FileName = exeName
            If Not isSolv Then
                With .StartInfo
                    .Arguments = strArg
                    .WindowStyle = winStyle
                End With
                .Start()
            ElseIf isSolv = isTrue Then
                With .StartInfo
                    .UseShellExecute = False
                    .CreateNoWindow = True
                    .WorkingDirectory = System.IO.Path.GetDirectoryName(strArg)
                    .Arguments = """" & strArg & """"
                End With
                .Start()
                solvProc = proc
            End If
            ' WaitForExit(Integer.MaxValue) can time out after about 24.8 days, so the loop keeps
            ' waiting until the process has actually exited.
            Do Until .WaitForExit(Integer.MaxValue) OrElse .HasExited
                ret = .ExitCode   'プロセス終了時にコードが返る
            Loop
        End With
        '終了を待って値を返す
        Return proc.ExitCode
    End Function
End Module
