''' <summary>
''' Lists physical quantities beside their units, both taken from resource strings, and sets the
''' window title from resources; OK closes the form.
''' </summary>
Public Class AboutMSUnit

    Private Sub AboutMSUnit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 単位について: 物理量とその単位の一覧
        Me.Text = My.Resources.frmTextAboutUnit
        ' Each row pairs a quantity name with its unit, and GetUpperBound(0) gives the last row,
        ' so a row added here becomes one more list line.
        Dim units(,) As String = { _
            {My.Resources.strLength, My.Resources.strUnitLen}, {My.Resources.strMass, My.Resources.strUnitMass}, _
            {My.Resources.strWeight, My.Resources.strUnitWeight}, {My.Resources.strForce, My.Resources.strUnitForce}, _
            {My.Resources.strTime, My.Resources.strUnitTime}, {My.Resources.strFreq, My.Resources.strUnitFreq}, _
            {My.Resources.strPeriod, My.Resources.strUnitPeriod}, {My.Resources.strAcc, My.Resources.strUnitAcc}, _
            {My.Resources.strVel, My.Resources.strUnitVel}, {My.Resources.strDsp, My.Resources.strUnitDsp}, _
            {My.Resources.strWVel, My.Resources.strUnitWVel}, {My.Resources.strStrs, My.Resources.strUnitStrs}, _
            {My.Resources.strStrn, My.Resources.strUnitStrn}, {My.Resources.strElMdl, My.Resources.strUnitElMdl}, _
            {My.Resources.strDamp, My.Resources.strUnitDamp}, {My.Resources.strErr, My.Resources.strUnitErr}}
        ' The list is cleared first so that each load shows the table once, with column 0 as the
        ' item text and column 1 as its subitem.
        ListUnit.Items.Clear()
        For i As Integer = 0 To units.GetUpperBound(0)
            ListUnit.Items.Add(New ListViewItem(New String() {units(i, 0), units(i, 1)}))
        Next
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
