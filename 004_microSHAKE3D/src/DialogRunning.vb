Imports System.Threading
Imports System.Diagnostics

Public Class DialogRunning
    Private cnt As Integer = 0

    Private Sub DialogRunning_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Set values etc ...
        Text = String.Format(My.Resources.Resources.frmTextRunning, My.Application.Info.Title)
        LabelFileName.Text = My.Resources.Resources.txtRunningFileName
        TextFileName.Text = inputDataFile
        LabelRunning.Text = My.Resources.Resources.txtRunning
        Refresh()
        ' Trial mode cannot stop the solver.
        If isTrial IsNot Nothing Then ButtonCancel.Enabled = False ' Cancel button for trial disable
        Cursor = Cursors.WaitCursor
        ButtonCancel.Cursor = Cursors.Arrow

        ' --- LabelRunning aktivieren ---
        EffectTimer.Interval = 1000
        EffectTimer.Start()

        ' --- Löser starten ---
        ' Implicitly creates thread.
        Dim solverTimer As System.Threading.Timer = New System.Threading.Timer( _
            AddressOf Tick, Nothing, 0, Timeout.Infinite)
    End Sub
    Private Sub TimerEffect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EffectTimer.Tick
        With LabelRunning
            ' Ticks 0 to 9 each append "...", growing the label to 30 dots; the eleventh tick
            ' resets it, so one cycle takes 11 seconds.
            Select Case cnt
                Case Is = 10
                    .Text = My.Resources.Resources.txtRunning
                    cnt = 0
                Case Else
                    .Text &= "..."
                    cnt += 1
            End Select
        End With
        Refresh()
    End Sub
    ''' <summary>
    ''' Runs once on a thread-pool thread, since the timer's due time is 0 and its period infinite,
    ''' so the solver call does not block the UI thread.
    ''' </summary>
    Private Sub Tick(ByVal state As Object)
        Dim inputFile As String = inputDataFile
        Try
            Dim rtn As Integer = RunProgram(solvExe, inputFile, True, ProcessWindowStyle.Hidden) ' Führe den Löser mit der Datei aus
            ' Nach Abbruch (100) bleibt der Rückgabewert der Abbruch
            If solvRtn <> 100 Then solvRtn = rtn
        Catch ex As Exception
            ' -10 marks an exception from RunProgram, apart from the 100 set on cancel.
            solvRtn = -10 ' unbekannter Fehler - Kann eigentlich nicht vorkommen
        End Try
        ' Nach Abbruch ist der Dialog schon geschlossen, sonst wird er auf dem UI-Thread geschlossen
        If solvRtn = 100 Then Exit Sub
        BeginInvoke(Sub()
                        EffectTimer.Stop()
                        DialogResult = DialogResult.OK
                    End Sub)
    End Sub
    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCancel.Click
        ' --- Rückgabewert mit Cancel ---
        solvRtn = 100 ' cancel by user
        ' --- gestarteten Löser killen ---
        ' Bei Abbruch muss der gestartete Löser beendet werden (unter Mono heißt er "mono-sgen", nicht nach Namen suchen)
        If solvProc IsNot Nothing AndAlso Not solvProc.HasExited Then solvProc.Kill()
        EffectTimer.Stop() ' Stoppe Timer

        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
