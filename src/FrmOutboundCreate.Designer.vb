<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOutboundCreate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnCreate = New System.Windows.Forms.Button()
        Me.dgvInputs = New System.Windows.Forms.DataGridView()
        Me.oskbPassword = New RenleTro.OnScreenKeyboardButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMachineCenter = New System.Windows.Forms.Label()
        Me.cbType = New System.Windows.Forms.ComboBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.FieldName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FieldValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvInputs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCreate
        '
        Me.btnCreate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCreate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.btnCreate.Location = New System.Drawing.Point(263, 591)
        Me.btnCreate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(271, 54)
        Me.btnCreate.TabIndex = 10
        Me.btnCreate.Text = "SAVE"
        Me.btnCreate.UseVisualStyleBackColor = True
        '
        'dgvInputs
        '
        Me.dgvInputs.AllowUserToResizeColumns = False
        Me.dgvInputs.AllowUserToResizeRows = False
        Me.dgvInputs.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvInputs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvInputs.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvInputs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInputs.ColumnHeadersVisible = False
        Me.dgvInputs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FieldName, Me.FieldValue})
        Me.dgvInputs.Location = New System.Drawing.Point(36, 47)
        Me.dgvInputs.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dgvInputs.MultiSelect = False
        Me.dgvInputs.Name = "dgvInputs"
        Me.dgvInputs.RowHeadersVisible = False
        Me.dgvInputs.RowHeadersWidth = 51
        Me.dgvInputs.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvInputs.RowTemplate.Height = 40
        Me.dgvInputs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvInputs.Size = New System.Drawing.Size(667, 502)
        Me.dgvInputs.TabIndex = 1
        '
        'oskbPassword
        '
        Me.oskbPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.oskbPassword.FocusControl = Me.oskbPassword
        Me.oskbPassword.Location = New System.Drawing.Point(550, 591)
        Me.oskbPassword.Margin = New System.Windows.Forms.Padding(5)
        Me.oskbPassword.Name = "oskbPassword"
        Me.oskbPassword.Size = New System.Drawing.Size(67, 54)
        Me.oskbPassword.TabIndex = 185
        Me.oskbPassword.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.Label1.Location = New System.Drawing.Point(77, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(295, 29)
        Me.Label1.TabIndex = 186
        Me.Label1.Text = "MACHINE CENTER:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMachineCenter
        '
        Me.lblMachineCenter.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.lblMachineCenter.Location = New System.Drawing.Point(408, 9)
        Me.lblMachineCenter.Name = "lblMachineCenter"
        Me.lblMachineCenter.Size = New System.Drawing.Size(260, 36)
        Me.lblMachineCenter.TabIndex = 187
        Me.lblMachineCenter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbType
        '
        Me.cbType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbType.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.cbType.FormattingEnabled = True
        Me.cbType.Items.AddRange(New Object() {"P", "W", "SD", "SC", "PC", "LC", "MC"})
        Me.cbType.Location = New System.Drawing.Point(263, 540)
        Me.cbType.Name = "cbType"
        Me.cbType.Size = New System.Drawing.Size(354, 37)
        Me.cbType.TabIndex = 192
        '
        'lblType
        '
        Me.lblType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblType.AutoSize = True
        Me.lblType.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.lblType.Location = New System.Drawing.Point(77, 540)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(151, 29)
        Me.lblType.TabIndex = 193
        Me.lblType.Text = "TYPE(S):"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FieldName
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.FieldName.DefaultCellStyle = DataGridViewCellStyle1
        Me.FieldName.FillWeight = 175.0!
        Me.FieldName.HeaderText = ""
        Me.FieldName.MinimumWidth = 175
        Me.FieldName.Name = "FieldName"
        Me.FieldName.ReadOnly = True
        Me.FieldName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FieldName.Width = 175
        '
        'FieldValue
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.FieldValue.DefaultCellStyle = DataGridViewCellStyle2
        Me.FieldValue.FillWeight = 310.0!
        Me.FieldValue.HeaderText = ""
        Me.FieldValue.MinimumWidth = 310
        Me.FieldValue.Name = "FieldValue"
        Me.FieldValue.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FieldValue.Width = 310
        '
        'FrmOutboundCreate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(718, 666)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.cbType)
        Me.Controls.Add(Me.lblMachineCenter)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.oskbPassword)
        Me.Controls.Add(Me.dgvInputs)
        Me.Controls.Add(Me.btnCreate)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmOutboundCreate"
        Me.Text = "NEW OUTBOUND"
        CType(Me.dgvInputs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnCreate As Button
    Friend WithEvents dgvInputs As DataGridView
    Friend WithEvents oskbPassword As RenleTro.OnScreenKeyboardButton
    Friend WithEvents Label1 As Label
    Friend WithEvents lblMachineCenter As Label
    Friend WithEvents cbType As ComboBox
    Friend WithEvents lblType As Label
    Friend WithEvents FieldName As DataGridViewTextBoxColumn
    Friend WithEvents FieldValue As DataGridViewTextBoxColumn
End Class
