' Collects one outbound unit's measurements for a machine center in a fixed grid of field codes
' and turns them into a label tile on the main form. The constructor fills the rows, and
' LoadColumns turns some value cells into drop-downs and gives each a default. The create button
' copies every row into fields on the parent form, which act as the shared store. It then derives
' inches, linear feet and board feet from those fields and builds a VelvalinLabel with its item
' code, which goes to the parent with the board-foot figure. The edit handlers strip quote marks
' when editing starts and put "-" into any cell left blank.
Imports RenleTro
Imports RenleTro.Velvalin.Core

Public Class FrmOutboundCreate
    Private mMachineCenter As MachineCenter
    ''' <summary>
    ''' The save writes each field code's value into this form's m fields and reads them back to
    ''' build the label, so the values stay on the parent after this dialog closes and seed the next
    ''' one.
    ''' </summary>
    Private mParent As FrmMain
    Private mProdRun As ProductionRunMaster
    Private mScannedPCs As Integer

    ''' <summary>
    ''' Opens the dialog for one machine center and production run, with one row for each field
    ''' code that the save reads.
    ''' </summary>
    Public Sub New(ByVal parent As FrmMain, ByVal center As MachineCenter, ByVal prodRun As ProductionRunMaster)
        InitializeComponent()
        mParent = parent
        mMachineCenter = center
        mProdRun = prodRun
        lblMachineCenter.Text = center.MachineCenter
        ' The rows are a fixed list; under Mono a blank new row makes LoadColumns' second loop throw.
        dgvInputs.AllowUserToAddRows = False
        ' Column 0 holds the field code and column 1 the value. AddTileEvent matches on the
        ' trimmed code in column 0, so a code added here needs a matching Case there to be saved.
        For Each code As String In {"101", "102", "103", "104", "105", "107", "202", "204", "207", "209", "211", "304", "305", "309", "501", "505", "510"}
            dgvInputs.Rows.Add(code, Nothing)
        Next
        ' This must run after the rows exist, since LoadColumns walks dgvInputs.Rows and replaces
        ' their value cells.
        LoadColumns()
    End Sub

    ''' <summary>
    ''' Turns the value cell of codes 101, 102, 105, 107, 204 and 211 into a drop-down, then sets
    ''' each drop-down that is still empty to its first item, so the save reads a chosen or default
    ''' entry from it.
    ''' </summary>
    Private Sub LoadColumns()
        For Each row As DataGridViewRow In dgvInputs.Rows
            If row.Cells(0).Value IsNot Nothing Then
                Dim fieldCode As String = row.Cells(0).Value.ToString.Trim

                If fieldCode = "101" Or fieldCode = "102" Or fieldCode = "107" Or fieldCode = "105" Or fieldCode = "204" Or fieldCode = "211" Then
                    Dim comboCell As New DataGridViewComboBoxCell
                    comboCell.FlatStyle = FlatStyle.Flat
                    If fieldCode = "101" Then
                        'Items
                        comboCell.Items.AddRange({"-", "1", "1.25", "1.5", "1.75", "2"})
                        'Default Value
                        If Not mParent.mThickness Is Nothing Then
                            comboCell.Value = mParent.mThickness
                        End If
                    ElseIf fieldCode = "102" Then
                        'Items
                        comboCell.Items.AddRange({"-", "C", "F", "T"})
                    ElseIf fieldCode = "107" Then
                        'Items
                        comboCell.Items.AddRange({"-", "2", "5"})
                    ElseIf fieldCode = "204" Then
                        'Items
                        comboCell.Items.AddRange({"-", "24", "32"})
                    ElseIf fieldCode = "211" Then
                        'Items
                        comboCell.Items.AddRange({"-", "16", "24", "32"})
                    ElseIf fieldCode = "105" Then
                        'Items
                        ' Each comma-separated entry of the machine center's ItemCodes becomes one
                        ' item, exactly as written.
                        comboCell.Items.AddRange(mMachineCenter.ItemCodes.Split(","))
                    End If

                    ' For SLEEPER and DOUBLE BLADE, thickness stays a plain text cell that is
                    ' typed rather than picked, and the prepared combo cell is dropped; the save
                    ' then reads it through the second Select.
                    If fieldCode = "101" Then
                        If mMachineCenter.MachineCenter = "SLEEPER" Or mMachineCenter.MachineCenter = "DOUBLE BLADE" Then

                        Else
                            row.Cells(1) = comboCell
                        End If
                    Else
                        row.Cells(1) = comboCell
                    End If
                End If
            End If
        Next

        ' This is a second pass over all rows. A 101 default taken from the parent is kept, and
        ' any other empty drop-down gets its first item, which is "-" for every list except 105,
        ' where it is the first ItemCodes entry.
        For Each row As DataGridViewRow In dgvInputs.Rows
            If TypeOf row.Cells(1) Is DataGridViewComboBoxCell Then
                Dim comboCell As DataGridViewComboBoxCell = CType(row.Cells(1), DataGridViewComboBoxCell)
                If comboCell.Value Is Nothing OrElse String.IsNullOrWhiteSpace(comboCell.Value.ToString()) Then
                    comboCell.Value = comboCell.Items(0)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each row is saved in one of two ways. Drop-down cells are read even when empty (as "") and
    ''' then skipped with Continue For. Text cells are read only when both code and value are
    ''' present, and the value is trimmed. A text cell never touched keeps its Nothing value, so the
    ''' parent field for that code keeps whatever an earlier save left there.
    ''' </summary>
    Private Sub AddTileEvent(ByVal sender As Object, ByVal e As EventArgs) Handles btnCreate.Click
        If dgvInputs.Rows.Count > 0 Then

            For Each row As DataGridViewRow In dgvInputs.Rows
                If TypeOf row.Cells(1) Is DataGridViewComboBoxCell Then
                    Dim comboCell As DataGridViewComboBoxCell = CType(row.Cells(1), DataGridViewComboBoxCell)
                    Dim cellValue As String = If(comboCell.Value IsNot Nothing, comboCell.Value.ToString(), "")
                    Dim fieldCode As String = row.Cells(0).Value.ToString.Trim
                    Select Case fieldCode
                        Case "101"
                            mParent.mThickness = cellValue
                        Case "102"
                            mParent.mSpecies = cellValue
                        Case "107"
                            mParent.mGrade = cellValue
                        Case "105"
                            mParent.mItemCode = cellValue
                        Case "204"
                            mParent.mPly = cellValue
                        Case "211"
                            mParent.mNumOfFill = cellValue
                    End Select

                    Continue For
                End If
                If row.Cells(0).Value IsNot Nothing AndAlso row.Cells(1).Value IsNot Nothing Then

                    Dim fieldCode As String = row.Cells(0).Value.ToString.Trim
                    Dim cellValue As String = row.Cells(1).Value.ToString.Trim
                    Select Case fieldCode
                        Case "505"
                            mParent.mAvgLength = cellValue
                        Case "510"
                            mParent.mPieces = cellValue
                        Case "304"
                            mParent.mLF = cellValue
                        Case "309"
                            mParent.mBF = cellValue
                        ' Code 101 reaches this Select only when it stayed a text cell, which
                        ' happens for SLEEPER and DOUBLE BLADE.
                        Case "101"
                            mParent.mThickness = cellValue
                        Case "103"
                            mParent.mCap = cellValue
                        Case "209"
                            mParent.mFill = cellValue
                        Case "104"
                            mParent.mWidth = cellValue
                        Case "207"
                            mParent.mVendor = cellValue
                        Case "305"
                            mParent.mWorkCenter = cellValue
                        Case "202"
                            mParent.mCountedBy = cellValue
                        Case "501"
                            mParent.mLengths = cellValue
                    End Select


                End If
            Next
        End If

        ' The listed sizes map directly. Any other text that does not parse, such as the "-"
        ' placeholder, leaves thicknessInches at 0.
        Dim thicknessInches As Double
        If mParent.mThickness = "1" Then
            thicknessInches = 1
        ElseIf mParent.mThickness = "1.25" Then
            thicknessInches = 1.25
        ElseIf mParent.mThickness = "1.5" Then
            thicknessInches = 1.5
        ElseIf mParent.mThickness = "1.75" Then
            thicknessInches = 1.75
        ElseIf mParent.mThickness = "2" Then
            thicknessInches = 2
        Else
            Double.TryParse(mParent.mThickness, thicknessInches)
        End If
        Dim widthInches As Double
        ' A width that does not parse leaves widthInches at 0, and so does the "-" placeholder.
        Double.TryParse(mParent.mWidth, widthInches)
        Dim linearFeet As Double
        Dim pieces As Double
        Dim footage As Double
        ' Machine center names are compared exactly, so any name not listed in the first two
        ' tests, including case or spacing variants, falls to the LF branch.
        If mMachineCenter.MachineCenter = "STACKER" Then
            ' footage takes the entered BF. For example, BF 100 with width 4 and thickness 2 gives
            ' floor(1200 / 8) = 150 linear feet. Without a width or thickness linearFeet stays 0.
            Double.TryParse(mParent.mBF, footage)
            If widthInches * thicknessInches <> 0 Then linearFeet = Math.Floor((footage * 12) / (widthInches * thicknessInches))
        ElseIf mMachineCenter.MachineCenter = "SLEEPER" Or mMachineCenter.MachineCenter = "RETURN BACK" Or mMachineCenter.MachineCenter = "WASTE FINNS" Or mMachineCenter.MachineCenter = "CHIPPER" Or mMachineCenter.MachineCenter = "TRIM SAW" Or mMachineCenter.MachineCenter = "OUTBOUND PALLET" Or mMachineCenter.MachineCenter = "RETURN PALLET" Then
            Double.TryParse(mParent.mPieces, pieces)
            Double.TryParse(mParent.mAvgLength, footage)
            ' footage first holds the average length and then becomes board feet. For example,
            ' 10 pieces × 8 ft = 80 LF, and 80 × 4 × 1.5 / 12 = 40 BF.
            linearFeet = Math.Ceiling(pieces * footage)
            footage = Math.Ceiling((linearFeet * widthInches * thicknessInches) / 12)
        Else
            Double.TryParse(mParent.mAvgLength, footage)
            ' A blank or "-" LF counts as 0. For example, LF 96, width 6 and thickness 1 give 48.
            ' From here on, footage carries the board-foot figure used for the label, the tile and
            ' the running total.
            Double.TryParse(mParent.mLF, linearFeet)
            footage = Math.Ceiling((linearFeet * widthInches * thicknessInches) / 12)
        End If
        Dim qty As Integer
        Integer.TryParse(mParent.mInput, qty)
        ' Create new UnitMaster
        Dim newPallet As New RenleTro.Velvalin.Core.UnitMaster With {
            .ProdRun = mProdRun.ProdRun,
            .InboundUnit = "0",
            .OutboundUnit = "0",
            .UMCost = qty,
            .CountedBy = mParent.mCountedBy,
            .UnusedMaterialAmt = 0,
            .MaterialUM = Me.mMachineCenter.OutputQuantityUnit,
            .ItemCode = "",
            .Lengths = qty,
            .OutputProcess = Me.mMachineCenter.MachineCenter,
            .Vendor = "",
            .PO_Nbr = "",
            .TimeStamp = Date.Now
        }
        ' Labels from DOCK are directed to STACKER, and all others to DOCK. In both cases the
        ' label number is the parent's current number formatted with no decimal places.
        Dim newInfo As New VelvalinLabel
        If mMachineCenter.MachineCenter = "DOCK" Then
            newInfo.Direction = "STACKER"
            newInfo.LabelNum = mParent.CurrentLabelNum.ToString("0")
        Else
            newInfo.Direction = "DOCK"
            newInfo.LabelNum = mParent.CurrentLabelNum.ToString("0")
        End If
        newInfo.MachineCenter = Me.mMachineCenter.MachineCenter
        newInfo.MachineID = App.Configuration.MachineID
        newInfo.Type = cbType.Text
        ' When no LF was entered, linearFeet is used instead. Outside the STACKER and
        ' piece-count branches it is then 0.
        If Not String.IsNullOrWhiteSpace(mParent.mLF) Then
            ' A LF cell cleared in the grid holds "-". That is not blank, so the label prints "-"
            ' here instead of linearFeet.
            newInfo.LF = mParent.mLF
        Else
            newInfo.LF = linearFeet.ToString
        End If
        If Not String.IsNullOrWhiteSpace(mParent.mPly) Then
            ' The ply figure gets a " PLY" suffix; a blank value leaves Ply unset.
            newInfo.Ply = mParent.mPly & " PLY"
        End If
        newInfo.Cap = mParent.mCap
        newInfo.Fill = mParent.mFill
        newInfo.NumOfFill = mParent.mNumOfFill
        newInfo.BF = footage.ToString
        ' Only the piece-count branch sets pieces, so other machine centers print a blank PC.
        If pieces > 0 Then
            newInfo.PC = pieces.ToString
        Else
            newInfo.PC = ""
        End If

        ' Replace strips double-quote marks, so inch marks never reach these label fields. Each of
        ' these parent fields must be set (not Nothing) by this point.
        newInfo.Width = mParent.mWidth.Replace("""", "")
        newInfo.Grade = mParent.mGrade.Replace("""", "")
        newInfo.Thickness = mParent.mThickness.Replace("""", "")
        newInfo.Species = mParent.mSpecies.Replace("""", "")
        newInfo.Lengths = mParent.mLengths.Replace("""", "")
        newInfo.Vendor = mParent.mVendor.Replace("""", "")
        newInfo.WorkCenter = mParent.mWorkCenter.Replace("""", "")
        newInfo.CountedBy = mParent.mCountedBy.Replace("""", "")
        newInfo.DateField = Date.Now.ToString("MM/dd/yy")
        ' ProductSize joins thickness and width with an x; for example, 1.5 and 4 give 1.5x4.
        newInfo.ProductSize = mParent.mThickness.Replace("""", "") & "x" & mParent.mWidth.Replace("""", "")

        ' The item code is joined from parent fields with no separators. For SLEEPER and DOUBLE
        ' BLADE it keeps the full thickness, and PadRight applies only to the width, so 4 becomes
        ' 4000 and 3.5 becomes 3.50. For example, species F, item code A, thickness 1.5, width 4
        ' and lengths 8 give FA1.5x40008.
        If mMachineCenter.MachineCenter = "SLEEPER" Or mMachineCenter.MachineCenter = "DOUBLE BLADE" Then
            newInfo.ItemCode = mParent.mSpecies & mParent.mItemCode & mParent.mThickness.Replace("""", "") & "x" & mParent.mWidth.Replace("""", "").PadRight(4, "0") & mParent.mLengths.Replace("""", "")
        Else
            ' Other centers keep only the first character of thickness, so 1, 1.25, 1.5 and 1.75
            ' all give 1. Here thickness comes from the 101 drop-down, which holds at least "-",
            ' so Substring(0, 1) has a character to take. Centers with WidthRequired also insert
            ' the grade and an x before the padded width.
            If mMachineCenter.WidthRequired Then
                If mMachineCenter.MachineCenter = "" Then
                    newInfo.ItemCode = mParent.mSpecies & mParent.mThickness.Replace("""", "").Substring(0, 1) & mParent.mGrade.Replace("""", "") & mParent.mItemCode.Replace("""", "") & "x" & mParent.mWidth.Replace("""", "").PadRight(4, "0") & ""
                Else
                    newInfo.ItemCode = mParent.mSpecies & mParent.mThickness.Replace("""", "").Substring(0, 1) & mParent.mGrade.Replace("""", "") & mParent.mItemCode.Replace("""", "") & "x" & mParent.mWidth.Replace("""", "").PadRight(4, "0")
                End If
            Else
                ' Without WidthRequired there is no grade and no x, and the item code goes in with
                ' its quotes kept. For example, species F, thickness 2, item code A and width 6
                ' give F2A6000.
                newInfo.ItemCode = mParent.mSpecies & mParent.mThickness.Replace("""", "").Substring(0, 1) & mParent.mItemCode & mParent.mWidth.Replace("""", "").PadRight(4, "0")
            End If

            ' A suffix follows. It is 4D for these centers, or when the lengths contain RLS in any
            ' case. Otherwise it is the lengths text itself, quotes included, unless that text is
            ' blank once quotes are removed.
            If mMachineCenter.MachineCenter = "STACKER" Or mMachineCenter.MachineCenter = "SLEEPER" Or mMachineCenter.MachineCenter = "DOCK" Then
                newInfo.ItemCode = newInfo.ItemCode & "4D"
            ElseIf mParent.mLengths.ToLower.Contains("rls") Or mParent.mLengths.Contains("RLS") Then
                newInfo.ItemCode = newInfo.ItemCode & "4D"
            Else
                If Not String.IsNullOrWhiteSpace(mParent.mLengths.Replace("""", "")) Then
                    newInfo.ItemCode = newInfo.ItemCode & mParent.mLengths
                End If
            End If
        End If
        ' The tile caption shows board feet followed by the center's output unit; for example,
        ' footage 48 gives a caption starting "48 x ". The parent's total grows by the same
        ' board-foot figure before the dialog closes.
        mParent.AddOutboundTile(footage.ToString & " x " & Me.mMachineCenter.OutputQuantityUnit, newInfo, False)
        mParent.TotalInput += footage
        Close()
    End Sub

    ''' <summary>
    ''' Strips double-quote marks from a cell as editing starts, so the text shown for editing
    ''' carries no inch mark.
    ''' </summary>
    Private Sub dgvInputs_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvInputs.CellBeginEdit
        Dim cell = dgvInputs.Rows(e.RowIndex).Cells(e.ColumnIndex)
        If cell.Value IsNot Nothing Then
            cell.Value = cell.Value.ToString().Replace("""", "")
        End If
    End Sub

    ''' <summary>
    ''' Puts "-" into any cell left empty after editing, drop-downs included. In numeric fields "-"
    ''' fails TryParse and counts as 0 in the save. It is not blank, though, so string checks such
    ''' as the LF and ply tests treat it as an entered value.
    ''' </summary>
    Private Sub dgvInputs_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvInputs.CellEndEdit
        ' Ensure index is valid
        If dgvInputs Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        Dim cell As DataGridViewCell = dgvInputs.Rows(e.RowIndex).Cells(e.ColumnIndex)
        If cell Is Nothing Then Exit Sub

        If cell.Value Is Nothing OrElse String.IsNullOrWhiteSpace(cell.Value.ToString()) Then
            cell.Value = "-"
        End If
    End Sub
End Class
