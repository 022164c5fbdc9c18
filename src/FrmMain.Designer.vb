<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMachineCenter = New System.Windows.Forms.Label()
        Me.btnNewOutbound = New System.Windows.Forms.Button()
        Me.flpTiles = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblTotalCaption = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(214, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "MACHINE CENTER:"
        '
        'lblMachineCenter
        '
        Me.lblMachineCenter.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.lblMachineCenter.Location = New System.Drawing.Point(240, 14)
        Me.lblMachineCenter.Name = "lblMachineCenter"
        Me.lblMachineCenter.Size = New System.Drawing.Size(260, 36)
        Me.lblMachineCenter.TabIndex = 1
        Me.lblMachineCenter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnNewOutbound
        '
        Me.btnNewOutbound.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNewOutbound.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.btnNewOutbound.Location = New System.Drawing.Point(567, 9)
        Me.btnNewOutbound.Name = "btnNewOutbound"
        Me.btnNewOutbound.Size = New System.Drawing.Size(203, 54)
        Me.btnNewOutbound.TabIndex = 2
        Me.btnNewOutbound.Text = "NEW OUTBOUND"
        Me.btnNewOutbound.UseVisualStyleBackColor = True
        '
        'flpTiles
        '
        Me.flpTiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpTiles.AutoScroll = True
        Me.flpTiles.Location = New System.Drawing.Point(12, 75)
        Me.flpTiles.Name = "flpTiles"
        Me.flpTiles.Size = New System.Drawing.Size(758, 420)
        Me.flpTiles.TabIndex = 3
        '
        'lblTotalCaption
        '
        Me.lblTotalCaption.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalCaption.AutoSize = True
        Me.lblTotalCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.lblTotalCaption.Location = New System.Drawing.Point(12, 515)
        Me.lblTotalCaption.Name = "lblTotalCaption"
        Me.lblTotalCaption.Size = New System.Drawing.Size(90, 29)
        Me.lblTotalCaption.TabIndex = 4
        Me.lblTotalCaption.Text = "TOTAL:"
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.lblTotal.Location = New System.Drawing.Point(240, 511)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(260, 36)
        Me.lblTotal.TabIndex = 5
        Me.lblTotal.Text = "0"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 560)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblTotalCaption)
        Me.Controls.Add(Me.flpTiles)
        Me.Controls.Add(Me.btnNewOutbound)
        Me.Controls.Add(Me.lblMachineCenter)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FrmMain"
        Me.Text = "UNIT MASTER"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents lblMachineCenter As Label
    Friend WithEvents btnNewOutbound As Button
    Friend WithEvents flpTiles As FlowLayoutPanel
    Friend WithEvents lblTotalCaption As Label
    Friend WithEvents lblTotal As Label
End Class
