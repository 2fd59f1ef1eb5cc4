<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InventoryLedgerReport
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XtraUserControlDevexGrid1 = New TelsaZo.XtraUserControlDevexGrid()
        Me.SuspendLayout()
        '
        'XtraUserControlDevexGrid1
        '
        Me.XtraUserControlDevexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraUserControlDevexGrid1.Location = New System.Drawing.Point(0, 0)
        Me.XtraUserControlDevexGrid1.Name = "XtraUserControlDevexGrid1"
        Me.XtraUserControlDevexGrid1.Size = New System.Drawing.Size(900, 500)
        Me.XtraUserControlDevexGrid1.TabIndex = 0
        '
        'InventoryLedgerReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.XtraUserControlDevexGrid1)
        Me.Name = "InventoryLedgerReport"
        Me.Text = "Inventory Ledger"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XtraUserControlDevexGrid1 As TelsaZo.XtraUserControlDevexGrid
End Class
