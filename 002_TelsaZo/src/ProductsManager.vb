Imports Microsoft.VisualBasic
Imports Excel = Microsoft.Office.Interop.Excel
Imports System
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.StyleFormatConditions
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ProductsManager
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The control fields below all start as Nothing, so any code in this constructor that touches
    ''' them must come after InitializeComponent returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call; on the finalizer path other managed
        ' objects may already be collected, so the container is left alone, and the Nothing test
        ' covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the XtraForm base class can release its window handle and its own
        ' resources; returning early before this call would leave them held.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' gbAttributeSelection groups ten attribute slots, each made of a caption label lb1 to lb10
    ''' and a SearchLookUpEdit1 to SearchLookUpEdit10, and each SearchLookUpEdit drops down a
    ''' searchable grid drawn by a GridView.
    ''' </summary>
    Friend WithEvents gbAttributeSelection As System.Windows.Forms.GroupBox
    Friend WithEvents lb10 As System.Windows.Forms.Label
    Friend WithEvents lb9 As System.Windows.Forms.Label
    Friend WithEvents lb8 As System.Windows.Forms.Label
    Friend WithEvents lb7 As System.Windows.Forms.Label
    Friend WithEvents lb6 As System.Windows.Forms.Label
    Friend WithEvents lb5 As System.Windows.Forms.Label
    Friend WithEvents lb4 As System.Windows.Forms.Label
    Friend WithEvents lb3 As System.Windows.Forms.Label
    Friend WithEvents lb2 As System.Windows.Forms.Label
    Friend WithEvents lb1 As System.Windows.Forms.Label
    ''' <summary>
    ''' In declaration order each SearchLookUpEdit sits next to a GridView whose number differs, for
    ''' example SearchLookUpEdit10 beside GridView1 and SearchLookUpEdit1 beside GridView2, so check
    ''' where the views are assigned before assuming a view's number matches its editor.
    ''' </summary>
    Friend WithEvents SearchLookUpEdit10 As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SearchLookUpEdit9 As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView10 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SearchLookUpEdit8 As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView9 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SearchLookUpEdit7 As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView8 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SearchLookUpEdit6 As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView7 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SearchLookUpEdit5 As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView6 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SearchLookUpEdit4 As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SearchLookUpEdit3 As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SearchLookUpEdit2 As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SearchLookUpEdit1 As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' A per-instance Boolean that starts False for every new form; being declared with Dim at
    ''' class level it is private to ProductsManager, so only this class's own code can read or set
    ''' it.
    ''' </summary>
    Dim bDiscChanging As Boolean = False

End Class
