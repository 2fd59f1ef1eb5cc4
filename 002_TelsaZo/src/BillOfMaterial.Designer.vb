<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BillOfMaterial
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BillOfMaterial))
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPageNew = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.GridInput = New DevExpress.XtraGrid.GridControl()
        Me.GridViewInput = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemCalcEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GridOutput = New DevExpress.XtraGrid.GridControl()
        Me.GridViewOutput = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemCalcEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemSpinEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.lkpLocation = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpDate = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtRemarks = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtBillNo = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPageHistory = New DevExpress.XtraTab.XtraTabPage()
        Me.GridHistory = New DevExpress.XtraGrid.GridControl()
        Me.GridViewHistory = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.btClose = New DevExpress.XtraEditors.SimpleButton()
        Me.btClearAll = New DevExpress.XtraEditors.SimpleButton()
        Me.btNew = New DevExpress.XtraEditors.SimpleButton()
        Me.btSave = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPageNew.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.GridInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GridOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.lkpLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemarks.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBillNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPageHistory.SuspendLayout()
        CType(Me.GridHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 42)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPageNew
        Me.XtraTabControl1.Size = New System.Drawing.Size(899, 499)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPageNew, Me.XtraTabPageHistory})
        '
        'XtraTabPageNew
        '
        Me.XtraTabPageNew.Controls.Add(Me.GroupControl3)
        Me.XtraTabPageNew.Controls.Add(Me.GroupControl1)
        Me.XtraTabPageNew.Controls.Add(Me.GroupControl2)
        Me.XtraTabPageNew.Name = "XtraTabPageNew"
        Me.XtraTabPageNew.Size = New System.Drawing.Size(893, 471)
        Me.XtraTabPageNew.Text = "Bill of Material"
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.GridInput)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(0, 103)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(893, 181)
        Me.GroupControl3.TabIndex = 33
        Me.GroupControl3.Text = "Input Material"
        '
        'GridInput
        '
        Me.GridInput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridInput.Location = New System.Drawing.Point(2, 21)
        Me.GridInput.MainView = Me.GridViewInput
        Me.GridInput.Name = "GridInput"
        Me.GridInput.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCalcEdit1, Me.RepositoryItemSpinEdit1})
        Me.GridInput.Size = New System.Drawing.Size(889, 158)
        Me.GridInput.TabIndex = 1
        Me.GridInput.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewInput})
        '
        'GridViewInput
        '
        Me.GridViewInput.GridControl = Me.GridInput
        Me.GridViewInput.Name = "GridViewInput"
        Me.GridViewInput.OptionsView.ShowGroupPanel = False
        '
        'RepositoryItemCalcEdit1
        '
        Me.RepositoryItemCalcEdit1.AutoHeight = False
        Me.RepositoryItemCalcEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit1.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryItemCalcEdit1.Name = "RepositoryItemCalcEdit1"
        '
        'RepositoryItemSpinEdit1
        '
        Me.RepositoryItemSpinEdit1.AutoHeight = False
        Me.RepositoryItemSpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemSpinEdit1.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.GridOutput)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl1.Location = New System.Drawing.Point(0, 284)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(893, 187)
        Me.GroupControl1.TabIndex = 32
        Me.GroupControl1.Text = "Output Material / Finished Goods"
        '
        'GridOutput
        '
        Me.GridOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridOutput.Location = New System.Drawing.Point(2, 21)
        Me.GridOutput.MainView = Me.GridViewOutput
        Me.GridOutput.Name = "GridOutput"
        Me.GridOutput.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCalcEdit2, Me.RepositoryItemSpinEdit2})
        Me.GridOutput.Size = New System.Drawing.Size(889, 164)
        Me.GridOutput.TabIndex = 1
        Me.GridOutput.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewOutput})
        '
        'GridViewOutput
        '
        Me.GridViewOutput.GridControl = Me.GridOutput
        Me.GridViewOutput.Name = "GridViewOutput"
        Me.GridViewOutput.OptionsView.ShowGroupPanel = False
        '
        'RepositoryItemCalcEdit2
        '
        Me.RepositoryItemCalcEdit2.AutoHeight = False
        Me.RepositoryItemCalcEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit2.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryItemCalcEdit2.Name = "RepositoryItemCalcEdit2"
        '
        'RepositoryItemSpinEdit2
        '
        Me.RepositoryItemSpinEdit2.AutoHeight = False
        Me.RepositoryItemSpinEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemSpinEdit2.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryItemSpinEdit2.Name = "RepositoryItemSpinEdit2"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.lkpLocation)
        Me.GroupControl2.Controls.Add(Me.Label1)
        Me.GroupControl2.Controls.Add(Me.dtpDate)
        Me.GroupControl2.Controls.Add(Me.LabelControl15)
        Me.GroupControl2.Controls.Add(Me.txtRemarks)
        Me.GroupControl2.Controls.Add(Me.LabelControl9)
        Me.GroupControl2.Controls.Add(Me.txtBillNo)
        Me.GroupControl2.Controls.Add(Me.LabelControl3)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(893, 103)
        Me.GroupControl2.TabIndex = 31
        '
        'lkpLocation
        '
        Me.lkpLocation.Location = New System.Drawing.Point(289, 38)
        Me.lkpLocation.Name = "lkpLocation"
        Me.lkpLocation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lkpLocation.Properties.View = Me.GridView1
        Me.lkpLocation.Size = New System.Drawing.Size(193, 20)
        Me.lkpLocation.TabIndex = 186
        '
        'GridView1
        '
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(227, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 18)
        Me.Label1.TabIndex = 127
        Me.Label1.Text = "Location"
        '
        'dtpDate
        '
        Me.dtpDate.EditValue = New Date(2015, 1, 6, 20, 45, 59, 0)
        Me.dtpDate.Location = New System.Drawing.Point(531, 38)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpDate.Properties.DisplayFormat.FormatString = "dd-MMM-yyyy"
        Me.dtpDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtpDate.Properties.EditFormat.FormatString = "dd-MMM-yyyy"
        Me.dtpDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtpDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtpDate.Size = New System.Drawing.Size(131, 20)
        Me.dtpDate.TabIndex = 126
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(31, 68)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(41, 13)
        Me.LabelControl15.TabIndex = 31
        Me.LabelControl15.Text = "Remarks"
        '
        'txtRemarks
        '
        Me.txtRemarks.Location = New System.Drawing.Point(87, 65)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(575, 20)
        Me.txtRemarks.TabIndex = 9
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(502, 41)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(23, 13)
        Me.LabelControl9.TabIndex = 12
        Me.LabelControl9.Text = "Date"
        '
        'txtBillNo
        '
        Me.txtBillNo.Location = New System.Drawing.Point(87, 37)
        Me.txtBillNo.Name = "txtBillNo"
        Me.txtBillNo.Properties.ReadOnly = True
        Me.txtBillNo.Size = New System.Drawing.Size(110, 20)
        Me.txtBillNo.TabIndex = 1
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(31, 41)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Bill No"
        '
        'XtraTabPageHistory
        '
        Me.XtraTabPageHistory.Controls.Add(Me.GridHistory)
        Me.XtraTabPageHistory.Name = "XtraTabPageHistory"
        Me.XtraTabPageHistory.Size = New System.Drawing.Size(893, 471)
        Me.XtraTabPageHistory.Text = "History"
        '
        'GridHistory
        '
        Me.GridHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridHistory.Location = New System.Drawing.Point(0, 0)
        Me.GridHistory.MainView = Me.GridViewHistory
        Me.GridHistory.Name = "GridHistory"
        Me.GridHistory.Size = New System.Drawing.Size(893, 471)
        Me.GridHistory.TabIndex = 128
        Me.GridHistory.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewHistory})
        '
        'GridViewHistory
        '
        Me.GridViewHistory.GridControl = Me.GridHistory
        Me.GridViewHistory.Name = "GridViewHistory"
        Me.GridViewHistory.OptionsBehavior.Editable = False
        Me.GridViewHistory.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Controls.Add(Me.btClose)
        Me.PanelControl1.Controls.Add(Me.btClearAll)
        Me.PanelControl1.Controls.Add(Me.btNew)
        Me.PanelControl1.Controls.Add(Me.btSave)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(899, 42)
        Me.PanelControl1.TabIndex = 5
        '
        'SimpleButton1
        '
        Me.SimpleButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SimpleButton1.Image = My.Resources.Resources.Ribbon_Exit_16x16
        Me.SimpleButton1.ImageIndex = 0
        Me.SimpleButton1.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SimpleButton1.Location = New System.Drawing.Point(318, 7)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(72, 24)
        Me.SimpleButton1.TabIndex = 25
        Me.SimpleButton1.Text = "Close"
        '
        'btClose
        '
        Me.btClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btClose.Enabled = False
        Me.btClose.Image = My.Resources.Resources.Trash_16x16
        Me.btClose.ImageIndex = 6
        Me.btClose.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btClose.Location = New System.Drawing.Point(240, 7)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(72, 24)
        Me.btClose.TabIndex = 24
        Me.btClose.Text = "Delete"
        '
        'btClearAll
        '
        Me.btClearAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btClearAll.Image = My.Resources.Resources.edit_clear_16
        Me.btClearAll.ImageIndex = 15
        Me.btClearAll.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btClearAll.Location = New System.Drawing.Point(162, 7)
        Me.btClearAll.Name = "btClearAll"
        Me.btClearAll.Size = New System.Drawing.Size(72, 24)
        Me.btClearAll.TabIndex = 23
        Me.btClearAll.Text = "Clear"
        '
        'btNew
        '
        Me.btNew.Image = My.Resources.Resources.Ribbon_New_16x16
        Me.btNew.ImageIndex = 2
        Me.btNew.Location = New System.Drawing.Point(6, 7)
        Me.btNew.Name = "btNew"
        Me.btNew.Size = New System.Drawing.Size(72, 24)
        Me.btNew.TabIndex = 21
        Me.btNew.Text = "New"
        '
        'btSave
        '
        Me.btSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btSave.Image = My.Resources.Resources.Ribbon_Save_16x16
        Me.btSave.ImageIndex = 5
        Me.btSave.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btSave.Location = New System.Drawing.Point(84, 7)
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(72, 24)
        Me.btSave.TabIndex = 10
        Me.btSave.Text = "Save"
        '
        'BillOfMaterial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(899, 541)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "BillOfMaterial"
        Me.Text = "Bill of Material"
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPageNew.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.GridInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GridOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSpinEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.lkpLocation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemarks.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBillNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPageHistory.ResumeLayout(False)
        CType(Me.GridHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPageNew As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridInput As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewInput As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridOutput As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewOutput As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemSpinEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtRemarks As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtBillNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents XtraTabPageHistory As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btClearAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btNew As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents dtpDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GridHistory As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewHistory As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lkpLocation As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
End Class
