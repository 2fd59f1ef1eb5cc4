Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid.Events
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI

''' <summary>
''' The record screen is driven by its public fields: the caller fills EntityList, DBTableName,
''' DBKeyColumnName and the combo and lookup lists before the form loads. Load then fills the grid,
''' a row click fills the vertical details grid, and the button strip saves, adds, deactivates or
''' handles tokens through mdlGeneral.
''' </summary>
Public Class LansatoEntityFormSimple
    ''' <summary>
    ''' Chooses which image ShowMessageToast takes from ImageCollectionLarge: Information uses index
    ''' 8 (Ribbon_Info) and ErrorIcon uses index 6 (Ribbon_Exit).
    ''' </summary>
    Public Enum ToastIcon
        Information = 0
        ErrorIcon = 1
    End Enum
    ''' <summary>
    ''' CurrentMousePosition puts the hint 50 pixels below the cursor. ScreenCenter puts it at half
    ''' the form's width and height.
    ''' </summary>
    Public Enum ToastPosition
        CurrentMousePosition = 0
        ScreenCenter = 1
    End Enum
    ''' <summary>
    ''' One entry per table column, in display order. The same list feeds FillDevexGrid, the editor
    ''' rows in FillVerticalGrid, both validation passes and SaveVerticalGridRecord, so a column
    ''' missing here is neither shown, validated nor saved.
    ''' </summary>
    Public EntityList As New List(Of EntityClass)
    ''' <summary>
    ''' Besides naming the table for every query, this value decides in Load which extra button
    ''' appears: Patients gets Issue Token, Tokens gets Print Token, and HospitalInfo loses New and
    ''' Delete.
    ''' </summary>
    Public DBTableName As String
    ''' <summary>
    ''' The key column's editor row is always disabled in FillVerticalGrid. Its value identifies the
    ''' record for save and for deactivation.
    ''' </summary>
    Public DBKeyColumnName As String
    ''' <summary>
    ''' Each entry links a ComboBox column (PopulateForColumnName) to the table and column its item
    ''' list is read from.
    ''' </summary>
    Public ComboInfoList As New List(Of ComboDBInfo)
    ''' <summary>
    ''' Each entry links a LookupEdit column to its source table and its value and display members.
    ''' FillVerticalGrid packs these into the repository item's Tag.
    ''' </summary>
    Public LookupEditInfoList As New List(Of LookupEditDBInfo)
    ''' <summary>
    ''' Copied into the window caption only in Load, so it must be set before the form is shown.
    ''' </summary>
    Public Title As String
    ''' <summary>
    ''' Read only in Load, where it disables button index 2 (Delete in the designer order New, Save,
    ''' Delete). Changing it later has no effect.
    ''' </summary>
    Public bDisableDeleteButton As Boolean = False
    Dim currentGroupName As String
    ''' <summary>
    ''' Set while ResizeControls adjusts widths, so the form's Resize handler does not call
    ''' ResizeControls again in the middle.
    ''' </summary>
    Dim bResizing As Boolean = False
    ''' <summary>
    ''' Stays True until ShowDetailsPane first runs. Until then, form resizes leave the details
    ''' panel alone.
    ''' </summary>
    Dim bFirstTime As Boolean = True

    ''' <summary>
    ''' Sample setup for an Employee table. The entity list must be filled before FillDevexGrid,
    ''' because the grid's columns come from it. Employee_ID's "MaxID" default makes a new record
    ''' ask mdlGeneral.GetMaxID for its key. Date_of_Birth's default is Now as of this call, not as
    ''' of when New is pressed.
    ''' </summary>
    Public Sub InitializeData()
        DBTableName = "Employee"
        DBKeyColumnName = "Employee_ID"
        EntityList.Add(New EntityClass("Personal Information", "Employee_ID", "Employee ID", EntityClass.ValidationRules.IsNumeric, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, "MaxID", False))
        EntityList.Add(New EntityClass("Personal Information", "First_Name", "First Name", EntityClass.ValidationRules.NotEmpty, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, String.Empty, False))
        EntityList.Add(New EntityClass("Personal Information", "Last_Name", "Last Name", EntityClass.ValidationRules.NotEmpty, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, String.Empty, False))
        EntityList.Add(New EntityClass("Personal Information", "Date_of_Birth", "Date of Birth", EntityClass.ValidationRules.NotEmpty, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.DatePicker, Now, False))
        EntityList.Add(New EntityClass("Address", "Country", "Country", EntityClass.ValidationRules.NotEmpty, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.ComboBox, "Pakistan", False))
        EntityList.Add(New EntityClass("Address", "Email_Address", "Email", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, String.Empty, False))
        EntityList.Add(New EntityClass("Personal Information", "Age", "Age", EntityClass.ValidationRules.IsNumericGreatherThanZero, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.Spin, 0, False))
        EntityList.Add(New EntityClass("Personal Information", "IsActive", "Active", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Hide, EntityClass.ControlTypes.CheckBox, True, False))
        mdlGeneral.FillDevexGrid(GridControlMain, GridViewMain, DBTableName, EntityList)
        ComboInfoList.Add(New ComboDBInfo("Country", "Country", "Country"))
    End Sub

    Private Sub LansatoEntityFormSimple_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Buttons added below are matched in btnGroup_ButtonClick by their Tag, so Tag and the
        ' compared string must agree exactly.
        Text = Title

        If bDisableDeleteButton = True Then
            ' Index 2 is the Delete button in the designer's order New, Save, Delete.
            btnGroup.Properties.Buttons(2).Enabled = False
        End If

        If DBTableName = "Patients" Then
            Dim btnIssueToken As New EditorButton
            btnIssueToken.Caption = "Issue Token"
            btnIssueToken.ToolTip = "Issue Token"
            btnIssueToken.Tag = "Issue Token"
            btnIssueToken.Image = My.Resources.token_32_32
            btnIssueToken.Kind = ButtonPredefines.Glyph
            btnIssueToken.ImageLocation = ImageLocation.MiddleCenter
            btnGroup.Properties.Buttons.Add(btnIssueToken)
            ' The strip is widened from its designer width of 253 so the fourth glyph button fits.
            btnGroup.Width = 400
        ElseIf DBTableName = "Tokens" Then
            Dim btnIssueToken As New EditorButton
            btnIssueToken.Caption = "Print Token"
            btnIssueToken.ToolTip = "Print Token"
            btnIssueToken.Tag = "Print Token"
            btnIssueToken.Image = My.Resources.print_icon32_32
            btnIssueToken.Kind = ButtonPredefines.Glyph
            btnIssueToken.ImageLocation = ImageLocation.MiddleCenter
            btnGroup.Properties.Buttons.Add(btnIssueToken)
            btnGroup.Width = 400
        ElseIf DBTableName = "HospitalInfo" Then
            ' HospitalInfo only allows editing: New (index 0) and Delete (index 2) are disabled,
            ' which leaves Save.
            btnGroup.Properties.Buttons(0).Enabled = False
            btnGroup.Properties.Buttons(2).Enabled = False
        End If

        ' The details panel starts collapsed to its auto-hide tab. It appears only through
        ' ShowDetailsPane, after New or a double-click.
        DockPanelDetails.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        DockPanelFilter.Options.ShowCloseButton = False
        DockPanelDetails.Options.ShowCloseButton = False
        DockPanelDetails.HideImmediately()

        ' InitEditors runs after the grid is filled so the check boxes copy the view's real option
        ' values. Any box whose Checked value changes fires its CheckedChanged handler, which
        ' writes the same value back to the view.
        mdlGeneral.FillDevexGrid(GridControlMain, GridViewMain, DBTableName, EntityList)
        InitEditors()
        InitFiltering()
    End Sub

    ' Grid Control Buttons for new or existing records
    Private Sub btnGroup_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnGroup.ButtonClick
        ' The designer buttons carry the tags New, Save and Delete in their tag argument, and Load
        ' adds Issue Token or Print Token. Dispatch is by tag, not caption.
        If e.Button.Tag = "Save" Then
            ' ValidateControls shows its own error hint, so a failed check just stops here. A
            ' failed save also stops, with no success hint and no grid refresh.
            If (ValidateControls() = False) Then
                Exit Sub
            End If

            ' The key passed is whatever the details grid's key row currently holds: for a new
            ' record that is the GetMaxID value or the entity's default.
            If (mdlGeneral.SaveVerticalGridRecord(VGridControlDetails, EntityList, DBTableName, DBKeyColumnName, mdlGeneral.GetVerticalGridColumnValue(VGridControlDetails, DBKeyColumnName)) = False) Then
                Exit Sub
            End If
            ShowMessageToast("Record Saved Successfully.", ToastPosition.CurrentMousePosition)
            mdlGeneral.FillDevexGrid(GridControlMain, GridViewMain, DBTableName, EntityList)
        ElseIf e.Button.Tag = "New" Then
            ' Passing Nothing builds the editor rows from each entity's DefaultValue instead of
            ' from a grid row.
            FillVerticalGrid(Nothing)
            ShowDetailsPane()
        ElseIf e.Button.Tag = "Delete" Then
            If GridViewMain.SelectedRowsCount = 0 Then
                ShowMessageToast("Please select some record to be deleted.", ToastPosition.CurrentMousePosition)
                Exit Sub
            End If
            ' MessageBox returns a DialogResult, which is compared with MsgBoxResult.Yes. Both
            ' enumerations give Yes the same underlying value.
            If (MessageBox.Show("Selected Record and all associated records will be deleted. Continue?", "Delete Confirmation", MessageBoxButtons.YesNo) = MsgBoxResult.Yes) Then
                ' Only the first selected grid row is handled. Its key column value is handed to
                ' mdlGeneral.DeactiveRecord, and the grid is reloaded only if that returns True.
                If (mdlGeneral.DeactiveRecord(DBTableName, DBKeyColumnName, GridViewMain.GetDataRow(GridViewMain.GetSelectedRows(0))(DBKeyColumnName)) = False) Then
                    Exit Sub
                End If
                mdlGeneral.FillDevexGrid(GridControlMain, GridViewMain, DBTableName, EntityList)
                ShowMessageToast("Record Deleted Successfully.", ToastPosition.CurrentMousePosition)
            End If
        ElseIf e.Button.Tag = "Issue Token" Then
            If GridViewMain.SelectedRowsCount = 0 Then
                ShowMessageToast("Please select some Patinet record.", ToastPosition.CurrentMousePosition)
                Exit Sub
            End If
            ' The form must be an MDI child of MDIMain. ShowTokensTab returns the Tokens form,
            ' which is then prepared for a new token.
            Dim formToken As LansatoEntityFormSimple = DirectCast(Me.MdiParent, MDIMain).ShowTokensTab()
            ' Order matters: bCopyMRN and SelectedMRN must be set before
            ' formToken.FillVerticalGrid runs, because that call reads them while building the
            ' Tokens form's MRN row and then resets them.
            mdlGeneral.bCopyMRN = True
            mdlGeneral.SelectedMRN = GridViewMain.GetDataRow(GridViewMain.GetSelectedRows(0))("MRN")
            formToken.FillVerticalGrid(Nothing)
            formToken.ShowDetailsPane()
        ElseIf e.Button.Tag = "Print Token" Then
            ' An empty details grid means no token was loaded by a row click or New.
            If VGridControlDetails.Rows.Count = 0 Then
                ShowMessageToast("Please select some Token record.", ToastPosition.CurrentMousePosition)
                Exit Sub
            End If
            If (ValidateControls() = False) Then
                Exit Sub
            End If
            ' The token is saved and the grid reloaded before printing, so the report query below
            ' reads the row as it stands in the database.
            If (mdlGeneral.SaveVerticalGridRecord(VGridControlDetails, EntityList, DBTableName, DBKeyColumnName, mdlGeneral.GetVerticalGridColumnValue(VGridControlDetails, DBKeyColumnName)) = False) Then
                Exit Sub
            End If
            mdlGeneral.FillDevexGrid(GridControlMain, GridViewMain, DBTableName, EntityList)
            Dim DS As New DSToken
            ' VisitID is read from the details row named "VisitID", so the Tokens entity list must
            ' include that column.
            FillTokensDataset(DS, VGridControlDetails.Rows("VisitID").Properties.Value.ToString)
            If DS Is Nothing Then
                Exit Sub
            End If
            Dim Rpt As New XtraReportToken
            Rpt.DataSource = DS
            Rpt.ShowPreview()
        End If
    End Sub

    ''' <summary>
    ''' Fills the typed DSToken passed in with one hospital header row and the token rows joined to
    ''' patient and doctor for the visit. Any error is shown in a message box and sets DS to
    ''' Nothing. The connection is always closed in Finally.
    ''' </summary>
    Sub FillTokensDataset(ByRef DS As DSToken, ByVal VisitID As String)
        Dim Conn As New DBConn
        Dim SQL As String = ""
        Try
            Conn.Open()
            SQL = "Select top 1 * From  HospitalInfo"
            Dim DT As DataTable = Conn.ExecuteDataTable(SQL)
            For Each Row As DataRow In DT.Rows
                ' top 1 limits the header table to a single hospital row, whichever the database
                ' returns first.
                DS.HospitalInfo.AddHospitalInfoRow(Row("Name"), Row("Address"), Row("Phone"))
            Next
            SQL = "Select TokenNumber, TokenTimeStamp, T.MRN, P.Name Patient, Age, AgeUnit, Sex, P.Phone, DoctorFee, S.Name Doctor "
            ' CLng turns VisitID into a number before it is concatenated, so a non-numeric value
            ' throws before the query runs, and the Catch below reports it.
            SQL &= "From Tokens T Inner Join Patients P on P.MRN=T.MRN Inner Join Staff S on S.StaffID=T.DoctorID Where VisitID=" & CLng(VisitID)
            DT = Conn.ExecuteDataTable(SQL)
            For Each Row As DataRow In DT.Rows
                ' A NULL patient phone is passed as Nothing, so the typed row is not handed DBNull
                ' for that argument.
                DS.Tokens.AddTokensRow(Row("TokenNumber"), Row("TokenTimeStamp"), Row("MRN"), Row("Patient"), Row("Age"), Row("AgeUnit"), Row("Sex"), If(Row("Phone") Is DBNull.Value, Nothing, Row("Phone")), Row("DoctorFee"), Row("Doctor"))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
            DS = Nothing
        Finally
            Conn.Close()
        End Try
    End Sub

    ' Filtering
    Sub InitFiltering()
        ' oper1 and oper2 bound BirthDate from below and from above. The And group combines them
        ' into one range criterion running from 1 May 1957 to 1 October 1980, inclusive at both
        ' ends.
        Dim oper1 = New BinaryOperator("BirthDate", New DateTime(1957, 5, 1), BinaryOperatorType.GreaterOrEqual)

        Dim oper2 = New BinaryOperator("BirthDate", New DateTime(1980, 10, 1), BinaryOperatorType.LessOrEqual)

        Dim oper = New GroupOperator(GroupOperatorType.And, oper1, oper2)

        Dim nvp As New BinaryOperator("StateProvinceName", "California")
    End Sub

    ' Initilization of Filter Options
    Private Sub InitEditors()
        ' Each check box mirrors the matching GridViewMain option, so the panel starts out showing
        ' the view's real state.
        ceAllowFilter.Checked = GridViewMain.OptionsCustomization.AllowFilter
        ceAutoFilterRow.Checked = GridViewMain.OptionsView.ShowAutoFilterRow
        ceFilterEditor.Checked = GridViewMain.OptionsFilter.AllowFilterEditor
        ceFilterList.Checked = GridViewMain.OptionsFilter.AllowMRUFilterList
        ceAllowFindPanel.Checked = GridViewMain.OptionsFind.AllowFindPanel
        ceColumnFilterList.Checked = GridViewMain.OptionsFilter.AllowColumnMRUFilterList
        InitEnabled()
    End Sub

    ' Initilization of Filter Options
    Private Sub InitEnabled()
        ' All filter sub-options depend on Allow Filter. The Find Panel Options button also needs
        ' Allow Find Panel, so both boxes must be ticked for it to be enabled.
        ceFilterEditor.Enabled = ceAllowFilter.Checked
        ceFilterList.Enabled = ceAllowFilter.Checked
        ceAutoFilterRow.Enabled = ceAllowFilter.Checked
        ceColumnFilterList.Enabled = ceAllowFilter.Checked
        ceAllowFindPanel.Enabled = ceAllowFilter.Checked
        btnFindPanelOptions.Enabled = ceAllowFilter.Checked And ceAllowFindPanel.Checked
    End Sub

    Private Sub InitData()
    End Sub

    ' Check if current group contains the group name
    Private Function IsCurrentGroupName(ByVal groupName As String) As Boolean
        ' The test is a substring match, so a group name contained within currentGroupName also
        ' counts as a match.
        Return currentGroupName.Contains(groupName)
    End Function

    ' Filtering Events
    Private Sub ceAllowFilter_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ceAllowFilter.CheckedChanged
        GridViewMain.OptionsCustomization.AllowFilter = ceAllowFilter.Checked

        ' Turning filtering off also closes any open find panel, and InitEnabled then disables the
        ' sub-options.
        If Not GridViewMain.OptionsCustomization.AllowFilter Then
            GridViewMain.HideFindPanel()
        End If

        InitEnabled()
    End Sub

    Private Sub ceFilterEditor_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ceFilterEditor.CheckedChanged
        GridViewMain.OptionsFilter.AllowFilterEditor = ceFilterEditor.Checked
    End Sub

    Private Sub ceFilterList_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ceFilterList.CheckedChanged
        GridViewMain.OptionsFilter.AllowMRUFilterList = ceFilterList.Checked
    End Sub

    Private Sub ceColumnFilterList_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ceColumnFilterList.CheckedChanged
        GridViewMain.OptionsFilter.AllowColumnMRUFilterList = ceColumnFilterList.Checked
    End Sub

    Private Sub ceAutoFilterRow_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ceAutoFilterRow.CheckedChanged
        GridViewMain.OptionsView.ShowAutoFilterRow = ceAutoFilterRow.Checked
    End Sub

    Private Sub ceAllowFindPanel_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ceAllowFindPanel.CheckedChanged
        GridViewMain.OptionsFind.AllowFindPanel = ceAllowFindPanel.Checked
        ' This enables the options button from the find panel flag alone, without re-checking
        ' Allow Filter the way InitEnabled does.
        btnFindPanelOptions.Enabled = GridViewMain.OptionsFind.AllowFindPanel

        ' Ticking the box opens the find panel at once, rather than waiting for the user to call
        ' it up.
        If GridViewMain.OptionsFind.AllowFindPanel Then
            GridViewMain.ShowFindPanel()
        Else
            GridViewMain.HideFindPanel()
        End If
    End Sub

    Private Sub btnFindPanelOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFindPanelOptions.Click
        ' The dialog receives GridViewMain itself, so any settings it changes act on the live
        ' view.
        Dim frm As Form = New FindPanelOptions(GridViewMain)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Shared Sub AddComboBoxItems(ByVal cb As RepositoryItemComboBox, ByVal s() As String)
        For i As Integer = 0 To s.Length - 1
            cb.Items.Add(s(i))
        Next i
        ' HideTextEditor stops free typing, so the value can only be one of the listed items.
        cb.TextEditStyle = TextEditStyles.HideTextEditor
    End Sub

    Private Shared Sub CreateOpenFileButtonDialog(ByVal be As RepositoryItemButtonEdit)
        ' The handler is Shared and works through sender, so one method can serve every editor
        ' built from this repository item.
        AddHandler be.ButtonClick, AddressOf button_click
    End Sub

    ''' <summary>
    ''' sender is the ButtonEdit in use, not the repository item, so the chosen path goes straight
    ''' into that editor's Text.
    ''' </summary>
    Private Shared Sub button_click(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        Dim fd As New OpenFileDialog()
        fd.Filter = "Executable Files|*.exe;*.com|All Files|*.*"
        If fd.ShowDialog() = DialogResult.OK Then
            Dim be As ButtonEdit = TryCast(sender, ButtonEdit)
            be.Text = fd.FileName
        End If
    End Sub

    Private Sub GridViewMain_RowClick(ByVal sender As Object, ByVal e As RowClickEventArgs) Handles GridViewMain.RowClick
        Dim rows() As Integer = GridViewMain.GetSelectedRows
        If rows.Length > 0 Then
            ' A click only loads the first selected row into the details grid. The panel stays
            ' hidden until a double-click or New.
            FillVerticalGrid(GridViewMain.GetDataRow(rows(0)))
        End If
    End Sub

    Sub ShowDetailsPane()
        ' Clearing the flag starts XtraForm2_Resize's handling of later form resizes.
        If bFirstTime Then
            bFirstTime = False
        End If
        ' ResizeControls(True) sizes the panel to a quarter of the combined width and makes it
        ' visible.
        ResizeControls(True)
        DockPanelDetails.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
    End Sub

    Private Sub GridViewMain_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles GridViewMain.DoubleClick
        ShowDetailsPane()
    End Sub

    ''' <summary>
    ''' Rebuilds the details grid in two passes. The first pass creates one repository item per
    ''' entity, named by its column name. The second pass creates an editor row per entity, finds
    ''' that item by name and places the row under its category. Row is a grid DataRow for editing,
    ''' or Nothing for a new record with default values.
    ''' </summary>
    Sub FillVerticalGrid(ByVal Row As DataRow)
        ' BeginUpdate batches the rebuild into one repaint. CloseEditor ends any active edit
        ' before the rows and items it is bound to are cleared.
        VGridControlDetails.BeginUpdate()
        VGridControlDetails.CloseEditor()
        VGridControlDetails.Rows.Clear()
        VGridControlDetails.RepositoryItems.Clear()
        Dim gridCategoryRow As DevExpress.XtraVerticalGrid.Rows.CategoryRow = Nothing

        Dim EditorGrid As DevExpress.XtraEditors.Repository.RepositoryItem = Nothing
        For Each Entity In EntityList
            If Entity.ControlType = EntityClass.ControlTypes.TextBox Or Entity.ControlType = EntityClass.ControlTypes.TextBoxReadOnly Then
                EditorGrid = New RepositoryItemTextEdit()
            ElseIf Entity.ControlType = EntityClass.ControlTypes.MemoExEdit Then
                EditorGrid = New RepositoryItemMemoExEdit()
                CType(EditorGrid, RepositoryItemMemoExEdit).AutoHeight = True
                CType(EditorGrid, RepositoryItemMemoExEdit).ShowIcon = False
                CType(EditorGrid, RepositoryItemMemoExEdit).AcceptsTab = False
            ElseIf Entity.ControlType = EntityClass.ControlTypes.PickImage Then
                EditorGrid = New RepositoryItemPictureEdit
                CType(EditorGrid, RepositoryItemPictureEdit).SizeMode = PictureSizeMode.Stretch
                ' ByteArray storage makes the picture value a byte array rather than an Image
                ' object.
                CType(EditorGrid, RepositoryItemPictureEdit).PictureStoreMode = PictureStoreMode.ByteArray
            ElseIf Entity.ControlType = EntityClass.ControlTypes.Password Then
                EditorGrid = New RepositoryItemTextEdit()
                CType(EditorGrid, RepositoryItemTextEdit).PasswordChar = "*"c
            ElseIf Entity.ControlType = EntityClass.ControlTypes.ComboBox Then
                EditorGrid = New RepositoryItemComboBox()
                ' Every ComboInfoList entry whose PopulateForColumnName matches this column adds
                ' its source items to the same combo.
                For Each ComboInfoEntry In ComboInfoList
                    If ComboInfoEntry.PopulateForColumnName = Entity.ColumnName Then
                        FillDevexRepositoryItemCombox(EditorGrid, ComboInfoEntry.DBTableName, ComboInfoEntry.DBColumnName)
                    End If
                Next
            ElseIf Entity.ControlType = EntityClass.ControlTypes.LookupEdit Then
                EditorGrid = New RepositoryItemLookUpEdit()
                XtraSuiteFunctions.RepositryItemLookupEdit_AddRefreshButton(EditorGrid)
                For Each LookupInfoEntry In LookupEditInfoList
                    If LookupInfoEntry.PopulateForColumnName = Entity.ColumnName Then
                        ' The table, value member and display member are packed into Tag as
                        ' "table|value|display". RepositryLookupEdit_ButtonClick splits this
                        ' string to reload the list on Refresh.
                        EditorGrid.Tag = LookupInfoEntry.DBTableName & "|" & LookupInfoEntry.ValueMember & "|" & LookupInfoEntry.DisplayMember
                        AddHandler CType(EditorGrid, RepositoryItemLookUpEdit).ButtonClick, AddressOf RepositryLookupEdit_ButtonClick
                        FillDevexRepositoryLookupEdit(EditorGrid, LookupInfoEntry.DBTableName, LookupInfoEntry.ValueMember, LookupInfoEntry.DisplayMember)
                    End If
                Next
            ElseIf Entity.ControlType = EntityClass.ControlTypes.DatePicker Then
                EditorGrid = New RepositoryItemDateEdit()
            ElseIf Entity.ControlType = EntityClass.ControlTypes.Spin Then
                EditorGrid = New RepositoryItemSpinEdit()
                EditorGrid.Name = Entity.ColumnName
                ' IsFloatValue False limits the spin editor to whole numbers.
                CType(EditorGrid, RepositoryItemSpinEdit).IsFloatValue = False
            ElseIf Entity.ControlType = EntityClass.ControlTypes.CheckBox Then
                EditorGrid = New RepositoryItemCheckEdit
            End If

            ' Naming the item after its column is what lets the second loop find it with
            ' RepositoryItems.Item(Entity.ColumnName).
            EditorGrid.Name = Entity.ColumnName

            VGridControlDetails.RepositoryItems.Add(EditorGrid)
        Next

        For Each Entity In EntityList
            Dim gridEditorRow As New DevExpress.XtraVerticalGrid.Rows.EditorRow
            gridEditorRow.Properties.Caption = Entity.ColumnDisplayName
            gridEditorRow.Name = Entity.ColumnName
            gridEditorRow.Properties.RowEdit = VGridControlDetails.RepositoryItems.Item(Entity.ColumnName)
            Dim Val As Object = Nothing
            If Row IsNot Nothing Then
                ' When editing, every entity's ColumnName must exist in the DataRow, or this
                ' indexer throws.
                Val = Row(Entity.ColumnName)
            ElseIf Row Is Nothing Then
                If Entity.ControlType = EntityClass.ControlTypes.TextBox Then
                    ' The "MaxID" default is only recognised for TextBox columns. In
                    ' InitializeData, for example, Employee_ID gets
                    ' mdlGeneral.GetMaxID("Employee", "Employee_ID") while First_Name gets
                    ' String.Empty.
                    If Entity.DefaultValue = "MaxID" Then
                        Val = mdlGeneral.GetMaxID(DBTableName, DBKeyColumnName)
                    Else
                        Val = Entity.DefaultValue
                    End If
                Else
                    Val = Entity.DefaultValue
                End If
            End If
            ' An MRN copied from the Patients form takes precedence over both the row value and
            ' the default. The flag is then cleared and SelectedMRN set to -1, so only the next
            ' Tokens rebuild receives it.
            If DBTableName = "Tokens" And Entity.ColumnName = "MRN" And bCopyMRN = True Then
                gridEditorRow.Properties.Value = SelectedMRN
                bCopyMRN = False
                SelectedMRN = -1
            Else
                gridEditorRow.Properties.Value = Val
            End If
            ' The key column is always locked, so an existing record's key cannot be edited here.
            ' A new record's key comes only from its default.
            If Entity.ColumnName = DBKeyColumnName Or Entity.ControlType = EntityClass.ControlTypes.TextBoxReadOnly Or Entity.IsReadonly = True Then
                gridEditorRow.Enabled = False
            Else
                gridEditorRow.Enabled = True
            End If
            gridEditorRow.Appearance.Options.UseTextOptions = True
            gridEditorRow.Appearance.TextOptions.HAlignment = HorzAlignment.Near

            ' A category row is created the first time its name appears, so categories follow the
            ' order of first use in EntityList. In InitializeData, Personal Information comes
            ' first and Address second, and Age and Active later join Personal Information.
            If Not VerticalGridRowExists(VGridControlDetails, Entity.Category) Then
                gridCategoryRow = New DevExpress.XtraVerticalGrid.Rows.CategoryRow(Entity.Category)
                gridCategoryRow.Name = Entity.Category
                VGridControlDetails.Rows.Add(gridCategoryRow)
            ElseIf TypeOf VGridControlDetails.Rows(Entity.Category) Is CategoryRow Then
                gridCategoryRow = CType(VGridControlDetails.Rows(Entity.Category), CategoryRow)
            End If
            gridCategoryRow.ChildRows.Add(gridEditorRow)
        Next
        VGridControlDetails.EndUpdate()
    End Sub

    Private Sub RepositryLookupEdit_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        If e.Button.Caption = "Refresh" Then
            Dim TmpArr() As String
            ' The code expects the LookUpEdit's own Tag to hold its RepositoryItemLookUpEdit,
            ' whose Tag carries the "table|value|display" string. Parts 0, 1 and 2 are taken from
            ' that string.
            TmpArr = CType(CType(sender, DevExpress.XtraEditors.LookUpEdit).Tag, RepositoryItemLookUpEdit).Tag.ToString.Split(CType("|", Char))
            Dim TableName As String = TmpArr(0)
            TmpArr = CType(CType(sender, DevExpress.XtraEditors.LookUpEdit).Tag, RepositoryItemLookUpEdit).Tag.ToString.Split(CType("|", Char))
            Dim ValueMember As String = TmpArr(1)
            TmpArr = CType(CType(sender, DevExpress.XtraEditors.LookUpEdit).Tag, RepositoryItemLookUpEdit).Tag.ToString.Split(CType("|", Char))
            Dim DisplayMember As String = TmpArr(2)

            ' Reloading the shared repository item refreshes the list that the lookup editor
            ' shows.
            FillDevexRepositoryLookupEdit(CType(CType(sender, DevExpress.XtraEditors.LookUpEdit).Tag, RepositoryItemLookUpEdit), TableName, ValueMember, DisplayMember)
        End If
    End Sub

    ''' <summary>
    ''' Checks every editor row against its entity's ValidationRule when the user saves or prints.
    ''' It stops at the first failure with an error hint. An empty grid returns False without a
    ''' hint. OptionalValue fields always pass.
    ''' </summary>
    Function ValidateControls() As Boolean
        If VGridControlDetails.Rows.Count = 0 Then
            Return False
        End If
        ' Every top-level row is a CategoryRow, because FillVerticalGrid places every editor row
        ' under a category.
        For Each Category As CategoryRow In VGridControlDetails.Rows
            For Each Child As EditorRow In Category.ChildRows
                For Each Entity As EntityClass In EntityList
                    If Child.Name = Entity.ColumnName Then
                        If Entity.ValidationRule = EntityClass.ValidationRules.NotEmpty Then
                            If Entity.ControlType = EntityClass.ControlTypes.DatePicker Then
                                ' A date only has to be present. Other NotEmpty fields also fail
                                ' on an empty string: for example, First_Name left as "" gives
                                ' "The [First Name] can't be empty."
                                If Child.Properties.Value Is Nothing OrElse Child.Properties.Value Is DBNull.Value Then
                                    ShowMessageToast("The [" & Entity.ColumnDisplayName & "] can't be empty.", ToastPosition.CurrentMousePosition, ToastIcon.ErrorIcon)
                                    Return False
                                End If
                            Else
                                If Child.Properties.Value Is Nothing OrElse Child.Properties.Value.ToString = String.Empty Then
                                    ShowMessageToast("The [" & Entity.ColumnDisplayName & "] can't be empty.", ToastPosition.CurrentMousePosition, ToastIcon.ErrorIcon)
                                    Return False
                                End If
                            End If
                        Else
                            ' The numeric checks apply only when the rule is not NotEmpty, so a
                            ' NotEmpty field is never tested for being a number.
                            If Entity.ValidationRule = EntityClass.ValidationRules.IsNumeric And Not mdlGeneral.IsNumeric(Child.Properties.Value) Then
                                ShowMessageToast("The [" & Entity.ColumnDisplayName & "] should be a numeric value.", ToastPosition.CurrentMousePosition, ToastIcon.ErrorIcon)
                                Return False
                            End If
                            If Entity.ValidationRule = EntityClass.ValidationRules.IsNumericGreatherThanZero And Not mdlGeneral.IsNumericGreaterThanZero(Child.Properties.Value) Then
                                ShowMessageToast("The [" & Entity.ColumnDisplayName & "] should be a numeric value greather than Zero.", ToastPosition.CurrentMousePosition, ToastIcon.ErrorIcon)
                                Return False
                            End If
                        End If
                    End If
                Next
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Applies the same rules as ValidateControls while an editor is being closed, but only to the
    ''' focused row. Setting e.Valid to False keeps the user in the editor and shows ErrorText.
    ''' </summary>
    Private Sub VGridControlDetails_ValidatingEditor(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles VGridControlDetails.ValidatingEditor
        For Each Entity As EntityClass In EntityList
            If VGridControlDetails.FocusedRow.Name = Entity.ColumnName Then
                If Entity.ValidationRule = EntityClass.ValidationRules.NotEmpty Then
                    If Entity.ControlType = EntityClass.ControlTypes.DatePicker Then
                        If e.Value Is Nothing Then
                            e.Valid = False
                            e.ErrorText = "The [" & Entity.ColumnDisplayName & "] can't be empty."
                        End If
                    Else
                        If e.Value Is Nothing OrElse e.Value.ToString = String.Empty Then
                            e.Valid = False
                            e.ErrorText = "The [" & Entity.ColumnDisplayName & "] can't be empty."
                        End If
                    End If
                Else
                    If Entity.ValidationRule = EntityClass.ValidationRules.IsNumeric And Not mdlGeneral.IsNumeric(e.Value) Then
                        e.Valid = False
                        e.ErrorText = "The [" & Entity.ColumnDisplayName & "] should be a numeric value."
                    ElseIf Entity.ValidationRule = EntityClass.ValidationRules.IsNumericGreatherThanZero And Not mdlGeneral.IsNumericGreaterThanZero(e.Value) Then
                        e.Valid = False
                        e.ErrorText = "The [" & Entity.ColumnDisplayName & "] should be a numeric value greather than Zero."
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets the details panel to a quarter of the combined grid and panel width, and splits that
    ''' width between the header and value columns. For example, a visible 259-wide panel next to a
    ''' 651-wide grid gives 910 / 4 = 227.5, stored as 228, with a header width of 114 and a record
    ''' width of 114 - 15 = 99.
    ''' </summary>
    Sub ResizeControls(ByVal bShowPanel As Boolean)
        Try
            bResizing = True
            ' An auto-hidden panel counts only as 12 pixels of its tab strip. The width is
            ' measured before the visibility changes on the next line.
            Dim totalWidth As Double = (IIf(DockPanelDetails.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide, 12, DockPanelDetails.Width) + PanelControlGrid.Width)
            DockPanelDetails.Visibility = IIf(bShowPanel, DevExpress.XtraBars.Docking.DockVisibility.Visible, DevExpress.XtraBars.Docking.DockVisibility.AutoHide)
            DockPanelDetails.Width = totalWidth * (1 / 4)
            VGridControlDetails.RowHeaderWidth = DockPanelDetails.Width / 2
            VGridControlDetails.RecordWidth = (DockPanelDetails.Width / 2) - 15
            bResizing = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub XtraForm2_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resizes are ignored until the panel has been shown once, and while ResizeControls itself
        ' is changing widths. Each accepted resize keeps the panel's current visible or hidden
        ' state.
        If bResizing = False And bFirstTime = False Then
            If DockPanelDetails.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible Then
                ResizeControls(True)
            Else
                ResizeControls(False)
            End If
        End If
    End Sub

    Private Sub DockPanelDetails_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles DockPanelDetails.Resize
        Try
            ' Keeps the row header and the value column each at half the panel width, with 15
            ' pixels taken from the value column. A 166-wide panel, for example, gives 83 and 68.
            VGridControlDetails.RowHeaderWidth = DockPanelDetails.Width / 2
            VGridControlDetails.RecordWidth = (DockPanelDetails.Width / 2) - 15
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PanelControlGrid_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelControlGrid.Resize
    End Sub

    ''' <summary>
    ''' Uses a smaller font and the 16-pixel image set, with index 6 (Ribbon_Exit_16x16). These
    ''' changes stay on the shared tooltip controller until ShowMessageToast sets them again.
    ''' </summary>
    Sub ShowValidationToast(ByVal Message As String, ByVal Postion As ToastPosition)
        toolTipStyleController.Appearance.Font = New Font("Tahoma", 8.25)
        toolTipStyleController.ImageList = ImageCollectionSmall
        toolTipStyleController.ImageIndex = 6
        If Postion = ToastPosition.CurrentMousePosition Then
            toolTipStyleController.ShowHint(Message, New Point(Windows.Forms.Cursor.Position.X, Windows.Forms.Cursor.Position.Y + 50))
        ElseIf Postion = ToastPosition.ScreenCenter Then
            toolTipStyleController.ShowHint(Message, New Point(Me.Width / 2, Me.Height / 2))
        End If
    End Sub

    Sub ShowMessageToast(ByVal Message As String, ByVal Postion As ToastPosition, Optional ByVal Type As ToastIcon = ToastIcon.Information)
        ' Font, image list and icon are set on every call, because the controller is shared with
        ' ShowValidationToast, which changes them.
        toolTipStyleController.Appearance.Font = New Font("Tahoma", 12)
        toolTipStyleController.ImageList = ImageCollectionLarge
        If Type = ToastIcon.ErrorIcon Then
            toolTipStyleController.ImageIndex = 6
        Else
            toolTipStyleController.ImageIndex = 8
        End If
        If Postion = ToastPosition.CurrentMousePosition Then
            ' Cursor.Position is in screen coordinates, so the hint appears 50 pixels below the
            ' mouse wherever the form is.
            toolTipStyleController.ShowHint(Message, New Point(Windows.Forms.Cursor.Position.X, Windows.Forms.Cursor.Position.Y + 50))
        ElseIf Postion = ToastPosition.ScreenCenter Then
            toolTipStyleController.ShowHint(Message, New Point(Me.Width / 2, Me.Height / 2))
        End If
    End Sub

    Private Sub SetStyleTooltip(ByVal Title As String, ByVal Text As String)
        Dim state As Integer
        ' The designer turns AllowHtmlText on, so state is 1 with the designer settings.
        If toolTipStyleController.AllowHtmlText Then
            state = 1
        Else
            state = 0
        End If

        ' The designer sets ToolTipType to Standard, so the plain branch with a Hand icon is the
        ' one taken unless the type is changed at run time.
        If toolTipStyleController.ToolTipType = ToolTipType.SuperTip Then
            Dim superTooltip1 As New SuperToolTip()
            Dim firstTooltipItem1 As New ToolTipItem()
            firstTooltipItem1.Text = "Text"
            superTooltip1.Items.AddTitle("Title")
            superTooltip1.Items.Add(firstTooltipItem1)
            superTooltip1.Items.AddSeparator()
            superTooltip1.Items.AddTitle("Footer")
            toolTipStyleController.SetSuperTip(Me, superTooltip1)
        Else
            toolTipStyleController.SetToolTip(Me, "Text")
            toolTipStyleController.SetTitle(Me, "Title")
            toolTipStyleController.SetToolTipIconType(Me, ToolTipIconType.Hand)
        End If
    End Sub

    ''' <summary>
    ''' Starts from the controller's own defaults and overrides only the text, title, beak and type,
    ''' so appearance settings on the controller still apply when the arguments are shown.
    ''' </summary>
    Public Function CreateShowArgs(ByVal Title As String, ByVal Text As String) As ToolTipControllerShowEventArgs
        Dim args As ToolTipControllerShowEventArgs = toolTipStyleController.CreateShowArgs()
        args.ToolTip = Text
        args.Title = Title
        args.ShowBeak = False
        args.ToolTipType = ToolTipType.SuperTip
        Return args
    End Function

    Private Sub VGridControlDetails_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraVerticalGrid.Events.CellValueChangedEventArgs) Handles VGridControlDetails.CellValueChanged
    End Sub
End Class
