<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PurchaseBill
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents SearchLookUpEditProducts As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents SearchLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lkpSuppliers As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnPrintBarcodes As System.Windows.Forms.Button
    Friend WithEvents lblstart As System.Windows.Forms.Label
    Friend WithEvents txtStartingPosition As System.Windows.Forms.TextBox
    Friend WithEvents txtBonus As System.Windows.Forms.TextBox
    Friend WithEvents lbBonus As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button

    ''' <summary>
    ''' Fields declared with Dim at class level are Private, so Query and the fields below are
    ''' shared by every method of this form instance but hidden from callers.
    ''' </summary>
    Dim Query As String

    ''' <summary>
    ''' DSPurchaseOrder stays Nothing until it is assigned, so reading its tables before then raises
    ''' a NullReferenceException.
    ''' </summary>
    Dim DSPurchaseOrder As DataSet

    ''' <summary>
    ''' Visual Basic runs these initializers inside New, just after the implicit base constructor
    ''' call and before InitializeComponent, so a caller can only change the public flags after New
    ''' returns and before it uses the form.
    ''' </summary>
    Public bConvertToPurchase As Boolean = False
    Public bViewMode As Boolean = False
    Public bShowPurchaseReturnButton As Boolean = True
    Public bbonus As Boolean = True
    ''' <summary>
    ''' PurchaseOrderID, VoucherID and SupplierCode all start at -1.
    ''' </summary>
    Public PurchaseOrderID As Int64 = -1

    Dim VoucherID As Int64 = -1

    ''' <summary>
    ''' SupplierCode is an Integer while the two IDs are Int64, so assigning it a value above
    ''' 2,147,483,647 throws an OverflowException under the default checked conversions.
    ''' </summary>
    Dim SupplierCode As Integer = -1

    ''' <summary>
    ''' These two flags start False, and because they are instance fields they keep their values
    ''' between one event handler call and the next.
    ''' </summary>
    Dim txtSalePriceTextChanging As Boolean = False
    Dim txtPurchasePriceTextChanging As Boolean = False

    ''' <summary>
    ''' InitializeComponent creates the declared controls and attaches the WithEvents handlers, so
    ''' no control field can be used before it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True when Dispose is called explicitly and False when the call comes from
        ' the finalizer, and the components container is released only in the first case;
        ' components may be Nothing, and the IsNot check prevents a NullReferenceException when it
        ' is.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases so that the XtraForm always releases its window handle
        ' and its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
