<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraUserControlDevexGrid
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnRunDesigner = New System.Windows.Forms.Button()
        Me.btnPrintReport = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btnExportToExcel = New System.Windows.Forms.Button()
        Me.rdPortrait = New System.Windows.Forms.RadioButton()
        Me.rdLandscape = New System.Windows.Forms.RadioButton()
        Me.btnSaveSettings = New System.Windows.Forms.Button()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnRunDesigner
        '
        Me.btnRunDesigner.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRunDesigner.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRunDesigner.Location = New System.Drawing.Point(315, 8)
        Me.btnRunDesigner.Name = "btnRunDesigner"
        Me.btnRunDesigner.Size = New System.Drawing.Size(119, 23)
        Me.btnRunDesigner.TabIndex = 130
        Me.btnRunDesigner.Text = "Run Designer"
        Me.btnRunDesigner.UseVisualStyleBackColor = True
        '
        'btnPrintReport
        '
        Me.btnPrintReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrintReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintReport.Location = New System.Drawing.Point(440, 8)
        Me.btnPrintReport.Name = "btnPrintReport"
        Me.btnPrintReport.Size = New System.Drawing.Size(119, 23)
        Me.btnPrintReport.TabIndex = 129
        Me.btnPrintReport.Text = "Print/Export Report"
        Me.btnPrintReport.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Location = New System.Drawing.Point(565, 9)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(75, 22)
        Me.btnRefresh.TabIndex = 128
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(664, 459)
        Me.GridControl1.TabIndex = 127
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView})
        '
        'GridView
        '
        Me.GridView.GridControl = Me.GridControl1
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.Editable = False
        Me.GridView.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        'btnExportToExcel
        '
        Me.btnExportToExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportToExcel.Location = New System.Drawing.Point(3, 8)
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.btnExportToExcel.Size = New System.Drawing.Size(103, 23)
        Me.btnExportToExcel.TabIndex = 131
        Me.btnExportToExcel.Text = "Export to Excel"
        Me.btnExportToExcel.UseVisualStyleBackColor = True
        Me.btnExportToExcel.Visible = False
        '
        'rdPortrait
        '
        Me.rdPortrait.AutoSize = True
        Me.rdPortrait.Checked = True
        Me.rdPortrait.Location = New System.Drawing.Point(88, 439)
        Me.rdPortrait.Name = "rdPortrait"
        Me.rdPortrait.Size = New System.Drawing.Size(61, 17)
        Me.rdPortrait.TabIndex = 132
        Me.rdPortrait.TabStop = True
        Me.rdPortrait.Text = "Portrait"
        Me.rdPortrait.UseVisualStyleBackColor = True
        Me.rdPortrait.Visible = False
        '
        'rdLandscape
        '
        Me.rdLandscape.AutoSize = True
        Me.rdLandscape.Location = New System.Drawing.Point(6, 439)
        Me.rdLandscape.Name = "rdLandscape"
        Me.rdLandscape.Size = New System.Drawing.Size(76, 17)
        Me.rdLandscape.TabIndex = 133
        Me.rdLandscape.Text = "Landscape"
        Me.rdLandscape.UseVisualStyleBackColor = True
        Me.rdLandscape.Visible = False
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveSettings.Location = New System.Drawing.Point(190, 8)
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(119, 23)
        Me.btnSaveSettings.TabIndex = 134
        Me.btnSaveSettings.Text = "Save Grid Settings"
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'XtraUserControlDevexGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnSaveSettings)
        Me.Controls.Add(Me.rdLandscape)
        Me.Controls.Add(Me.rdPortrait)
        Me.Controls.Add(Me.btnExportToExcel)
        Me.Controls.Add(Me.btnRunDesigner)
        Me.Controls.Add(Me.btnPrintReport)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.GridControl1)
        Me.Name = "XtraUserControlDevexGrid"
        Me.Size = New System.Drawing.Size(664, 459)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnRunDesigner As System.Windows.Forms.Button
    Friend WithEvents btnPrintReport As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnExportToExcel As System.Windows.Forms.Button
    Friend WithEvents rdPortrait As System.Windows.Forms.RadioButton
    Friend WithEvents rdLandscape As System.Windows.Forms.RadioButton
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button

End Class
