' Builds a fixed table of five installers, each with a relative path and a display label, and
' reports which installers are present so they can be run one at a time. SetItem must come first:
' it calls Initialize to size the arrays and reset the count, then fills the paths and labels.
' CheckInstallItem then flags each path that exists and adds it to the shared count in iItm.
' RunProgram starts one installer, blocks until it exits, and leaves its exit code in lExitCode.
Option Explicit On
Option Strict On
Imports VB = Microsoft.VisualBasic

Module ms3setupModule

    ''' <summary>
    ''' Slot count; the indexes 0 to 4 used in SetItem must stay below this.
    ''' </summary>
    Friend Const NmInItm As Integer = 5        ' 処理数
    Friend iItm As INST_ITEM                   ' 処理情報

    '----------------------------------------------------------------------
    ' プログラム処理本体
    '----------------------------------------------------------------------
    Friend Sub SetItem()

        ' 変数の初期化
        iItm.Initialize()

        ' インストーラーの設定
        iItm.exePath(0) = ".\mshake3d\setup.exe"
        iItm.exePath(1) = ".\mshake3db\setup.exe"
        iItm.exePath(2) = ".\ShakeReport\setup.exe"
        iItm.exePath(3) = ".\Hasp\HASPUserSetup.exe"
        iItm.exePath(4) = ".\NetHASPLM\lmsetup.exe"

        ' インストール項目の名前設定
        iItm.lblTxt(0) = "microSHAKE/3D"
        iItm.lblTxt(1) = "microSHAKE/3D バッチ処理ツール"
        iItm.lblTxt(2) = "レポート作成ツール for microSHAKE"
        iItm.lblTxt(3) = "ハードプロテクション HASP ドライバ"
        iItm.lblTxt(4) = "NetHASP ライセンスマネージャ"

    End Sub

    '----------------------------------------------------------------------
    'インストール可能項目のチェックと設定
    '----------------------------------------------------------------------
    Friend Sub CheckInstallItem()

        Dim i As Integer

        i = 0
        Do While i <= ms3setup.NmInItm - 1
            ' Relative paths resolve against the current working directory, not the executable's
            ' folder.
            iItm.bln(i) = System.IO.File.Exists(iItm.exePath(i))
            If iItm.bln(i) = True Then
                ' The count is only reset by Initialize, so each extra call adds to it again; for
                ' example, if only slots 0 and 3 exist, one call gives 2.
                iItm.instNm = iItm.instNm + 1
            End If
            i = i + 1
        Loop

    End Sub

    '-------------------------------------------------------------------------------
    '   機能:   インストーラーの実行
    '   説明:   指定されたインストーラーを実行する
    '   返値:   終了した場合 True
    '-------------------------------------------------------------------------------
    Friend lExitCode As Integer   ' ExitCode
    Friend Function RunProgram(ByVal exeNm As String, ByVal winSt As System.Diagnostics.ProcessWindowStyle) As Boolean
        Dim ret As Boolean = False
        Using Pc As New System.Diagnostics.Process()
        With Pc
            With .StartInfo
                .FileName = exeNm
                .WindowStyle = winSt
            End With

            .Start()
            Do
                ' Each wait lasts at most Int32.MaxValue milliseconds, about 24.8 days; on timeout
                ' the loop waits again, so True is returned only after the process ends.
                If .WaitForExit(Int32.MaxValue) = False Then
                    ' 終了していない場合、再び待つ
                Else
                    ' 終了している場合
                    lExitCode = .ExitCode
                    ret = True
                    Exit Do
                End If
            Loop
        End With
        End Using

        Return (ret)

    End Function

    '-------------------------------------------------------------------------------
    '   機能:   インストール項目情報
    '   説明:   インストール項目情報管理
    '   返値:   なし
    '-------------------------------------------------------------------------------
    Public Structure INST_ITEM
        Public instNm As Integer    ' インストールプログラム数
        Public exePath() As String  ' インストーラーのパス
        Public lblTxt() As String   ' 表示
        Public bln() As Boolean     ' 利用可能かどうか

        ' 初期化
        Public Sub Initialize()
            instNm = 0
            ReDim exePath(ms3setup.NmInItm - 1)
            ReDim lblTxt(ms3setup.NmInItm - 1)
            ReDim bln(ms3setup.NmInItm - 1)
        End Sub
    End Structure


End Module
