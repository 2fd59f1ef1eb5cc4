' Stand-in for the DevExpress WinForms suite (XtraVerticalGrid), built on plain WinForms controls; not the vendor's code.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraVerticalGrid.Rows

Namespace DevExpress.XtraVerticalGrid.Events

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As BaseRow
        Public ReadOnly Property Value As Object
        Public Sub New(row As BaseRow, value As Object)
            Me.Row = row : Me.Value = value
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraVerticalGrid.Rows

    Public Class RowProperties
        Private ReadOnly _row As BaseRow
        Private _value As Object, _edit As RepositoryItem, _caption As String = ""

        Friend Sub New(row As BaseRow)
            _row = row
        End Sub

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : _row.Changed(False)
            End Set
        End Property

        ''' <summary>The row's value; kept in step with its editor as the user edits.</summary>
        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
                If _row.Editor IsNot Nothing Then _row.Editor.EditValue = value
            End Set
        End Property

        Friend Sub SetValueFromEditor(value As Object)
            _value = value
        End Sub

        Public Property RowEdit As RepositoryItem
            Get
                Return _edit
            End Get
            Set(value As RepositoryItem)
                _edit = value : _row.Changed(True)
            End Set
        End Property
    End Class

    Public Class BaseRow
        Private _enabled As Boolean = True
        Friend Grid As VGridControl
        Friend Editor As BaseEdit
        Public Property Name As String = ""
        Public ReadOnly Property Properties As RowProperties
        Public ReadOnly Property ChildRows As VGridRows
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            Properties = New RowProperties(Me)
            ChildRows = New VGridRows(Nothing, Me)
        End Sub

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Changed(False)
            End Set
        End Property


        Friend Sub Changed(newEditor As Boolean)
            If newEditor AndAlso Editor IsNot Nothing Then Editor.Dispose() : Editor = Nothing
            If Grid IsNot Nothing Then Grid.LayoutRows()
        End Sub
    End Class

    Public Class CategoryRow
        Inherits BaseRow

        Public Sub New()
        End Sub

        Public Sub New(caption As String)
            Properties.Caption = caption
        End Sub
    End Class

    Public Class EditorRow
        Inherits BaseRow
    End Class

    ''' <summary>Rows of the grid or of a row; Item(name) also finds child rows (Nothing if there is none).</summary>
    Public Class VGridRows
        Implements IEnumerable
        Private ReadOnly _list As New List(Of BaseRow)
        Private ReadOnly _grid As VGridControl
        Private ReadOnly _owner As BaseRow

        Friend Sub New(grid As VGridControl, owner As BaseRow)
            _grid = grid : _owner = owner
        End Sub

        Private ReadOnly Property Grid As VGridControl
            Get
                Return If(_grid, If(_owner Is Nothing, Nothing, _owner.Grid))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As BaseRow
            Get
                Return _list(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As BaseRow
            Get
                For Each r In _list
                    If r.Name = name Then Return r
                    Dim child = r.ChildRows(name)
                    If child IsNot Nothing Then Return child
                Next
                Return Nothing
            End Get
        End Property


        Public Function Add(row As BaseRow) As Integer
            _list.Add(row)
            If Grid IsNot Nothing Then Grid.Attach(row) : Grid.LayoutRows()
            Return _list.Count - 1
        End Function

        Public Sub Clear()
            For Each r In _list
                Release(r)
            Next
            _list.Clear()
            If Grid IsNot Nothing Then Grid.LayoutRows()
        End Sub

        Private Shared Sub Release(r As BaseRow)
            If r.Editor IsNot Nothing Then r.Editor.Dispose() : r.Editor = Nothing
            r.Grid = Nothing
            For Each c As BaseRow In r.ChildRows
                Release(c)
            Next
        End Sub

        Friend Function ToList() As List(Of BaseRow)
            Return New List(Of BaseRow)(_list)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.ToList().GetEnumerator()
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraVerticalGrid

    Public Enum TreeButtonStyle
        [Default]
        ExplorerBar
        TreeView
    End Enum

    Public Class VGridAppearanceCollection
        Public ReadOnly Property Category As New AppearanceObject
    End Class

    Public Class VGridOptionsBehavior
        Public Property UseEnterAsTab As Boolean
    End Class

    Public Class VGridOptionsMenu
        ''' <summary>
        ''' Nothing in this stub reads this flag, so no context menu ever appears. In DevExpress it
        ''' turns the grid's built-in context menu on or off.
        ''' </summary>
        Public Property EnableContextMenu As Boolean
    End Class

    ''' <summary>
    ''' A vertical grid: category rows as headers, editor rows as caption + editor (made from Properties.RowEdit,
    ''' which the editor carries in its Tag). Leaving an editor raises ValidatingEditor; an invalid value keeps
    ''' the focus there and shows ErrorText.
    ''' </summary>
    Public Class VGridControl
        Inherits Panel
        Implements ISupportInitialize
        Private Const RowHeight As Integer = 22
        Private _updating As Integer, _rowHeaderWidth As Integer = 100, _recordWidth As Integer = 0
        Private ReadOnly _errors As New ErrorProvider()
        Private ReadOnly _captions As New List(Of Control)
        Public ReadOnly Property Rows As VGridRows
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property Appearance As New VGridAppearanceCollection
        Public ReadOnly Property OptionsBehavior As New VGridOptionsBehavior
        Public ReadOnly Property OptionsMenu As New VGridOptionsMenu
        ''' <summary>
        ''' Nothing in this stub reads this property, so the buttons always look the same. In
        ''' DevExpress it picks the style of the expand and collapse buttons.
        ''' </summary>
        Public Property TreeButtonStyle As TreeButtonStyle
        Public Property FocusedRow As BaseRow
        Public Event ValidatingEditor(sender As Object, e As BaseContainerValidateEditorEventArgs)
        Public Event CellValueChanged(sender As Object, e As Events.CellValueChangedEventArgs)

        Public Sub New()
            Rows = New VGridRows(Me, Nothing)
            AutoScroll = True
            BackColor = SystemColors.Window
        End Sub

        Public Property RowHeaderWidth As Integer
            Get
                Return _rowHeaderWidth
            End Get
            Set(value As Integer)
                _rowHeaderWidth = Math.Max(20, value) : LayoutRows()
            End Set
        End Property

        Public Property RecordWidth As Integer
            Get
                Return _recordWidth
            End Get
            Set(value As Integer)
                _recordWidth = value : LayoutRows()
            End Set
        End Property

        Public Sub BeginUpdate()
            _updating += 1
        End Sub

        Public Sub EndUpdate()
            _updating = Math.Max(0, _updating - 1)
            LayoutRows()
        End Sub

        ''' <summary>Ends the current edit: the focused editor's value is posted to its row.</summary>
        Public Sub CloseEditor()
            If FocusedRow IsNot Nothing AndAlso FocusedRow.Editor IsNot Nothing Then FocusedRow.Properties.SetValueFromEditor(FocusedRow.Editor.EditValue)
        End Sub



        Friend Sub Attach(row As BaseRow)
            row.Grid = Me
            For Each c As BaseRow In row.ChildRows
                Attach(c)
            Next
        End Sub

        ''' <summary>
        ''' Every child row is yielded, so a category row in this stub can never be collapsed. In
        ''' DevExpress a category row can be expanded or collapsed, which shows or hides its
        ''' children.
        ''' </summary>
        Private Iterator Function VisibleRows(list As VGridRows) As IEnumerable(Of BaseRow)
            For Each r In list.ToList()
                Yield r
                For Each c In VisibleRows(r.ChildRows)
                    Yield c
                Next
            Next
        End Function

        ''' <summary>Places a caption and an editor for each row, one under the other.</summary>
        Friend Sub LayoutRows()
            If _updating > 0 Then Return
            SuspendLayout()
            For Each c In _captions
                c.Dispose()
            Next
            _captions.Clear()
            Dim y = AutoScrollPosition.Y
            Dim valueWidth = If(_recordWidth > 0, _recordWidth, Math.Max(40, ClientSize.Width - _rowHeaderWidth))
            For Each r In VisibleRows(Rows)
                If TypeOf r Is CategoryRow Then
                    ' Only the Category appearance's Font is used. Its colors are ignored and the
                    ' header is always ControlLight, whereas DevExpress applies the whole
                    ' appearance.
                    Dim lbl As New Label With {.Text = r.Properties.Caption, .BackColor = SystemColors.ControlLight, .TextAlign = ContentAlignment.MiddleLeft,
                        .Font = If(Appearance.Category.Font, New Font(Font, FontStyle.Bold))}
                    lbl.SetBounds(0, y, _rowHeaderWidth + valueWidth, RowHeight)
                    _captions.Add(lbl)
                    y += RowHeight
                    Continue For
                End If
                ' Each row keeps its own editor control on the panel at all times. DevExpress
                ' instead draws the cells and opens one in-place editor, for the focused cell
                ' only.
                If r.Editor Is Nothing Then r.Editor = MakeEditor(r)
                Dim h = If(TypeOf r.Editor Is PictureEdit, RowHeight * 4, If(TypeOf r.Editor Is MemoEdit, RowHeight * 2, RowHeight))
                Dim cap As New Label With {.Text = r.Properties.Caption, .TextAlign = ContentAlignment.MiddleLeft, .AutoEllipsis = True}
                cap.SetBounds(0, y, _rowHeaderWidth, h)
                _captions.Add(cap)
                r.Editor.SetBounds(_rowHeaderWidth, y, valueWidth, h)
                r.Editor.Enabled = r.Enabled
                If r.Editor.Parent IsNot Me Then Controls.Add(r.Editor)
                y += h
            Next
            Controls.AddRange(_captions.ToArray())
            For Each c As Control In Controls.Cast(Of Control).ToList()
                If TypeOf c Is BaseEdit AndAlso Not VisibleRows(Rows).Any(Function(r) r.Editor Is c) Then Controls.Remove(c)
            Next
            ResumeLayout()
        End Sub

        Private Function MakeEditor(row As BaseRow) As BaseEdit
            Dim item = If(row.Properties.RowEdit, New RepositoryItemTextEdit())
            Dim ed = item.CreateEditor()
            ed.Tag = item
            ed.EditValue = row.Properties.Value
            AddHandler ed.EditValueChanged, Sub()
                                                If Object.Equals(row.Properties.Value, ed.EditValue) Then Return
                                                row.Properties.SetValueFromEditor(ed.EditValue)
                                                RaiseEvent CellValueChanged(Me, New Events.CellValueChangedEventArgs(row, ed.EditValue))
                                            End Sub
            AddHandler ed.InnerControl.Enter, Sub() FocusedRow = row
            AddHandler ed.InnerControl.Validating, Sub(s, e)
                                          FocusedRow = row
                                          Dim args As New BaseContainerValidateEditorEventArgs(ed.EditValue)
                                          RaiseEvent ValidatingEditor(Me, args)
                                          _errors.SetIconAlignment(ed, ErrorIconAlignment.MiddleLeft)
                                          _errors.SetError(ed, If(args.Valid, "", args.ErrorText))
                                          e.Cancel = Not args.Valid
                                      End Sub
            AddHandler ed.KeyDown, Sub(s, e)
                                       If OptionsBehavior.UseEnterAsTab AndAlso e.KeyCode = Keys.Enter AndAlso FindForm() IsNot Nothing AndAlso Not TypeOf ed Is MemoEdit Then
                                           FindForm().SelectNextControl(ed.InnerControl, True, True, True, True)
                                       End If
                                   End Sub
            Return ed
        End Function

        Protected Overrides Sub OnResize(eventargs As EventArgs)
            MyBase.OnResize(eventargs)
            If _recordWidth <= 0 Then LayoutRows()
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, so property changes made during designer
        ''' initialization lay out the rows at once. DevExpress holds that work back until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
