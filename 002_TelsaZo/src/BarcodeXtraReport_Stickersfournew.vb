<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BarcodeXtraReport_Stickersfournew
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Runs the designer setup before anything else, so the bands and controls declared below exist
    ''' before any caller writes a description, price or barcode value into them. The
    ''' DebuggerNonUserCode attribute makes the debugger step over this method when only user code
    ''' is shown.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is True only when Dispose is called from code, so the container is
        ' released then and not during finalization. The Nothing check lets disposal pass when the
        ' container was never created.
        If disposing AndAlso components IsNot Nothing Then
            ' Releasing the container frees every component it holds, in a single call.
            components.Dispose()
        End If
        ' The base XtraReport cleanup always runs last, whether or not the container existed, so
        ' the report's own resources are released after the container's.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblDescription22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription23 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice23 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents BarCodeControl22 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl23 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl21 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl24 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents lblPrice24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription24 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' Indices 13 to 16 are declared before 17 to 20. Both groups keep the three-field-per-index
    ''' rule.
    ''' </summary>
    Friend WithEvents lblDescription13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents BarCodeControl14 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl15 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl13 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl16 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents lblPrice16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription16 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' The group for indices 17 to 20 follows.
    ''' </summary>
    Friend WithEvents lblDescription17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription18 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription19 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice18 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice19 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents BarCodeControl18 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl19 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl17 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl20 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents lblPrice20 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription20 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' The group for indices 9 to 12 follows, declared after the higher groups.
    ''' </summary>
    Friend WithEvents lblDescription9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents BarCodeControl10 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl11 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl9 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl12 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents lblPrice12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription12 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' The last group, indices 5 to 8, completes the 1 to 40 range. No sticker index is declared
    ''' twice, and none between 1 and 40 is left out.
    ''' </summary>
    Friend WithEvents lblDescription5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents BarCodeControl6 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl7 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl5 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl8 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents lblPrice8 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' lblDescription8 is the last sticker field. Together with lblPrice8 and BarCodeControl8 it
    ''' finishes index 8.
    ''' </summary>
    Friend WithEvents lblDescription8 As DevExpress.XtraReports.UI.XRLabel
End Class
