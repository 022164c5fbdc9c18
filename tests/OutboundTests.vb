Imports System.IO
Imports System.Runtime.ExceptionServices
Imports GalriTec.Velvalin.UnitMaster
Imports RenleTro.Velvalin.Core

''' <summary>
''' The jobs of the NEW OUTBOUND dialog, run from FrmMain under Xvfb, and the rules its save rests on.
''' </summary>
Public Class OutboundTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test starts with a fresh window: label
    ''' number 1, no tiles and a zero total.
    ''' </summary>
    Private ReadOnly mMain As New FrmMain()

    Public Sub New()
        ' The window must be shown, because PerformClick raises Click only on a visible, enabled
        ' button.
        mMain.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mMain.Dispose()
    End Sub

    ' Clicks NEW OUTBOUND as the operator does and runs act on the modal dialog while it is open.
    Private Sub WithNewOutbound(act As Action(Of FrmOutboundCreate))
        ' An exception thrown inside the Tick handler would go to the dialog's message loop, so it
        ' is kept here and rethrown once the dialog has closed.
        Dim failure As Exception = Nothing
        ' This is the WinForms timer, so Tick runs on the UI thread, inside the modal loop of
        ' ShowDialog, every 50 ms.
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim dlg = Application.OpenForms.OfType(Of FrmOutboundCreate)().FirstOrDefault()
                    If dlg Is Nothing Then Return
                    ' Stopping the timer before act runs means act runs only once.
                    timer.Stop()
                    Try
                        act(dlg)
                    Catch ex As Exception
                        failure = ex
                    End Try
                    ' The dialog is closed if act left it open, for example after a failed assert,
                    ' so that ShowDialog and PerformClick can return.
                    If dlg.Visible Then dlg.Close()
                End Sub
            timer.Start()
            ' This call blocks until the modal dialog closes.
            mMain.btnNewOutbound.PerformClick()
        End Using
        ' Capture and Throw rethrow the exception with its original stack trace.
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Shared Function Cell(dlg As FrmOutboundCreate, code As String) As DataGridViewCell
        ' Column 0 holds the code and column 1 the value. Single throws if the code is missing or
        ' appears twice.
        Return dlg.dgvInputs.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = code).Cells(1)
    End Function

    ' Fills the rows given as "code=value;code=value" and clicks SAVE.
    Private Shared Sub FillAndSave(dlg As FrmOutboundCreate, fields As String)
        For Each pair In fields.Split(";"c)
            Dim parts = pair.Split("="c)
            ' A pair without "=" makes parts(1) throw, and a value that contains "=" is cut at
            ' that sign.
            Cell(dlg, parts(0)).Value = parts(1)
        Next
        dlg.btnCreate.PerformClick()
    End Sub

    ' Saves one unit for the given machine center and returns the new tile.
    Private Function SaveFor(center As MachineCenter, fields As String) As Label
        ' Opening the dialog directly lets each test choose its machine center, in place of
        ' FrmMain's configured one.
        Using dlg As New FrmOutboundCreate(mMain, center, New ProductionRunMaster With {.ProdRun = 1})
            dlg.Show()
            FillAndSave(dlg, fields)
        End Using
        ' The last tile is the one this save added.
        Return CType(mMain.flpTiles.Controls(mMain.flpTiles.Controls.Count - 1), Label)
    End Function

    <Fact>
    Public Sub StartShowsTheConfiguredMachineCenterNoTilesAndNoTotal()
        ' "DOCK" is the MachineCenter from App.config.
        Assert.Equal("DOCK", mMain.lblMachineCenter.Text)
        Assert.Empty(mMain.flpTiles.Controls)
        Assert.Equal("0", mMain.lblTotal.Text)
    End Sub

    <Fact>
    Public Sub NewOutboundShowsOneRowACodeWithItsDropDownsOnTheirFirstItem()
        ' "-" is the first item of each drop-down and stands for no choice.
        Dim dropDowns As New Dictionary(Of String, String()) From {
            {"101", {"-", "1", "1.25", "1.5", "1.75", "2"}}, {"102", {"-", "C", "F", "T"}}, {"105", {"-", "A", "X"}},
            {"107", {"-", "2", "5"}}, {"204", {"-", "24", "32"}}, {"211", {"-", "16", "24", "32"}}}
        WithNewOutbound(
            Sub(dlg)
                Assert.Equal("DOCK", dlg.lblMachineCenter.Text)
                Assert.Equal({"101", "102", "103", "104", "105", "107", "202", "204", "207", "209", "211", "304", "305", "309", "501", "505", "510"},
                             dlg.dgvInputs.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
                For Each row As DataGridViewRow In dlg.dgvInputs.Rows
                    Dim combo = TryCast(row.Cells(1), DataGridViewComboBoxCell)
                    If dropDowns.ContainsKey(CStr(row.Cells(0).Value)) Then
                        Assert.Equal(dropDowns(CStr(row.Cells(0).Value)), combo.Items.Cast(Of String)())
                        Assert.Equal("-", combo.Value)
                    Else
                        ' Every other code has a text cell, so TryCast returns Nothing.
                        Assert.Null(combo)
                    End If
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub ThicknessIsFreeTextOnDoubleBlade()
        ' On DOCK, code 101 is a drop-down; on DOUBLE BLADE it must take free text.
        Using dlg As New FrmOutboundCreate(mMain, New MachineCenter With {.MachineCenter = "DOUBLE BLADE", .ItemCodes = "-"}, New ProductionRunMaster)
            Assert.IsType(Of DataGridViewTextBoxCell)(Cell(dlg, "101"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveAddsTheTileTheLabelAndTheTotalAndTheNextSaveMovesOn()
        WithNewOutbound(
            Sub(dlg)
                dlg.cbType.Text = "P"
                ' Thickness 2, width 6 and 96 linear feet (304) give 2×6/12×96 = 96 board feet,
                ' which shows as "96 x BF".
                FillAndSave(dlg, "101=2;102=C;105=A;107=2;204=24;104=6;304=96;501=16;202=JD")
            End Sub)
        Dim tile = CType(mMain.flpTiles.Controls(0), Label)
        Dim label = CType(tile.Tag, VelvalinLabel)
        Assert.Equal("96 x BF", tile.Text)
        Assert.Equal("96", mMain.lblTotal.Text)
        Assert.Equal({"STACKER", "1", "1", "P", "96", "96", "", "24 PLY", "2x6", Date.Now.ToString("MM/dd/yy"), "C22Ax60004D", "JD"},
                     {label.Direction, label.LabelNum, label.MachineID, label.Type, label.LF, label.BF, label.PC, label.Ply, label.ProductSize, label.DateField, label.ItemCode, label.CountedBy})

        WithNewOutbound(
            Sub(dlg)
                ' The dialog starts from the values kept in FrmMain's public fields, so the last
                ' thickness comes back.
                Assert.Equal("2", Cell(dlg, "101").Value)
                FillAndSave(dlg, "304=48")
            End Sub)
        Assert.Equal(2, mMain.flpTiles.Controls.Count)
        Assert.Equal("2", CType(mMain.flpTiles.Controls(1).Tag, VelvalinLabel).LabelNum)
        ' The total runs on: 96 + 48 = 144.
        Assert.Equal("144", mMain.lblTotal.Text)
    End Sub

    <Fact>
    Public Sub EditingDropsInchMarksAndAnEmptyCellReadsDash()
        WithNewOutbound(
            Sub(dlg)
                Dim width = Cell(dlg, "104")
                width.Value = "6"""
                dlg.dgvInputs.CurrentCell = width
                dlg.dgvInputs.BeginEdit(True)
                ' Starting an edit drops the inch mark, so 6" becomes 6.
                Assert.Equal("6", width.Value)
                dlg.dgvInputs.EditingControl.Text = ""
                dlg.dgvInputs.EndEdit()
                ' Committing an empty edit stores "-", the same as no choice.
                Assert.Equal("-", width.Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub KeyboardButtonStartsTheOnScreenKeyboard()
        Dim folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        Dim osk = Path.Combine(folder, "osk.exe")
        ' The script named osk.exe only touches a marker file next to itself. The shebang, chmod
        ' and ":" as the PATH separator all need a Unix system.
        File.WriteAllText(osk, "#!/bin/sh" & vbLf & "touch ""$0.ran""" & vbLf)
        Process.Start("chmod", "+x " & osk).WaitForExit()
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        ' Putting the folder first on PATH lets Process.Start("osk.exe") find this script.
        Environment.SetEnvironmentVariable("PATH", folder & ":" & oldPath)
        Try
            WithNewOutbound(Sub(dlg) dlg.oskbPassword.PerformClick())
            Dim waited = Stopwatch.StartNew()
            ' Process.Start returns before the script has run, so the marker is polled for up to 5
            ' s.
            While Not File.Exists(osk & ".ran") AndAlso waited.ElapsedMilliseconds < 5000
                Threading.Thread.Sleep(50)
            End While
            Assert.True(File.Exists(osk & ".ran"))
        Finally
            ' PATH is restored and the folder deleted even when the assert fails.
            Environment.SetEnvironmentVariable("PATH", oldPath)
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>
    ''' STACKER takes board feet from row 309 and gets LF = BF×12/(thickness×width); for example
    ''' 100×12/(2×4) = 150, and with no width LF is 0. TRIM SAW: 10 pieces (510) × 8 ft (505) gives
    ''' 80 LF, and 1.5×4/12×80 = 40 BF. PLANER takes LF from row 304, and its BF stays 0 in both
    ''' rows here.
    ''' </summary>
    <Theory>
    <InlineData("STACKER", "101=2;104=4;309=100", "100 x BF", "150", "")>
    <InlineData("STACKER", "101=2;104=4", "0 x BF", "0", "")>
    <InlineData("STACKER", "101=2;309=100", "100 x BF", "0", "")>
    <InlineData("TRIM SAW", "101=1.5;104=4;510=10;505=8", "40 x BF", "80", "10")>
    <InlineData("PLANER", "104=6;304=96", "0 x BF", "96", "")>
    <InlineData("PLANER", "101=2;104=6", "0 x BF", "0", "")>
    Public Sub BoardFeetFollowTheMachineCentersRule(name As String, fields As String, caption As String, lf As String, pc As String)
        Dim tile = SaveFor(New MachineCenter With {.MachineCenter = name, .ItemCodes = "-", .OutputQuantityUnit = "BF"}, fields)
        Dim label = CType(tile.Tag, VelvalinLabel)
        Assert.Equal({caption, lf, pc}, {tile.Text, label.LF, label.PC})
    End Sub

    <Theory>
    <InlineData("SLEEPER", True, "101=2;102=C;105=A;104=3.5;501=8", "CA2x3.508")>
    <InlineData("PLANER", True, "101=1.25;102=F;107=2;105=X;104=4;501=16;304=8", "F12Xx400016")>
    <InlineData("PLANER", False, "101=1.25;102=F;107=2;105=X;104=4;501=16;304=8", "F1X400016")>
    <InlineData("PLANER", True, "101=1.25;102=F;107=2;105=X;104=4;501=RLS;304=8", "F12Xx40004D")>
    Public Sub ItemCodeTakesTheMachineCentersForm(name As String, widthRequired As Boolean, fields As String, itemCode As String)
        ' ItemCodes "-,A,X" sets the choices of code 105.
        Dim center As New MachineCenter With {.MachineCenter = name, .ItemCodes = "-,A,X", .OutputQuantityUnit = "BF", .WidthRequired = widthRequired}
        ' The two PLANER rows that differ only in WidthRequired show that False drops the "2" from
        ' row 107 and the "x". The length RLS in place of 16 turns the ending "00016" into
        ' "0004D".
        Assert.Equal(itemCode, CType(SaveFor(center, fields).Tag, VelvalinLabel).ItemCode)
    End Sub
End Class
