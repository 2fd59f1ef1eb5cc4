Partial Class BarcodeXtraReport_StickersfournewFenlavik
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim UpcaGenerator1 As New DevExpress.XtraPrinting.BarCode.UPCAGenerator
        Dim UpcaGenerator2 As New DevExpress.XtraPrinting.BarCode.UPCAGenerator
        Dim UpcaGenerator3 As New DevExpress.XtraPrinting.BarCode.UPCAGenerator
        '
        'lblName24
        '
        Me.lblName24.Text = "SAMPLE DRUG STORE"
        Me.lblName24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName24.WordWrap = False
        '
        'lblName25
        '
        Me.lblName25.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName25.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName25.LocationFloat = New DevExpress.Utils.PointFloat(62.5!, 689.9584!)
        Me.lblName25.Name = "lblName25"
        Me.lblName25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName25.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName25.StylePriority.UseBorders = False
        Me.lblName25.StylePriority.UseFont = False
        Me.lblName25.StylePriority.UseTextAlignment = False
        Me.lblName25.Text = "SAMPLE DRUG STORE"
        Me.lblName25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName25.WordWrap = False
        '
        'lblName26
        '
        Me.lblName26.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName26.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName26.LocationFloat = New DevExpress.Utils.PointFloat(262.75!, 689.9584!)
        Me.lblName26.Name = "lblName26"
        Me.lblName26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName26.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName26.StylePriority.UseBorders = False
        Me.lblName26.StylePriority.UseFont = False
        Me.lblName26.StylePriority.UseTextAlignment = False
        Me.lblName26.Text = "SAMPLE DRUG STORE"
        Me.lblName26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName26.WordWrap = False
        '
        'lblName27
        '
        Me.lblName27.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName27.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName27.LocationFloat = New DevExpress.Utils.PointFloat(452.7501!, 689.9584!)
        Me.lblName27.Name = "lblName27"
        Me.lblName27.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName27.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName27.StylePriority.UseBorders = False
        Me.lblName27.StylePriority.UseFont = False
        Me.lblName27.StylePriority.UseTextAlignment = False
        Me.lblName27.Text = "SAMPLE DRUG STORE"
        Me.lblName27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName27.WordWrap = False
        '
        'lblName28
        '
        Me.lblName28.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName28.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName28.LocationFloat = New DevExpress.Utils.PointFloat(646.9568!, 689.9584!)
        Me.lblName28.Name = "lblName28"
        Me.lblName28.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName28.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName28.StylePriority.UseBorders = False
        Me.lblName28.StylePriority.UseFont = False
        Me.lblName28.StylePriority.UseTextAlignment = False
        Me.lblName28.Text = "SAMPLE DRUG STORE"
        Me.lblName28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName28.WordWrap = False
        '
        'lblName29
        '
        Me.lblName29.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName29.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName29.LocationFloat = New DevExpress.Utils.PointFloat(62.5!, 795.7709!)
        Me.lblName29.Name = "lblName29"
        Me.lblName29.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName29.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName29.StylePriority.UseBorders = False
        Me.lblName29.StylePriority.UseFont = False
        Me.lblName29.StylePriority.UseTextAlignment = False
        Me.lblName29.Text = "SAMPLE DRUG STORE"
        Me.lblName29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName29.WordWrap = False
        '
        'lblName30
        '
        Me.lblName30.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName30.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName30.LocationFloat = New DevExpress.Utils.PointFloat(262.75!, 795.7709!)
        Me.lblName30.Name = "lblName30"
        Me.lblName30.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName30.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName30.StylePriority.UseBorders = False
        Me.lblName30.StylePriority.UseFont = False
        Me.lblName30.StylePriority.UseTextAlignment = False
        Me.lblName30.Text = "SAMPLE DRUG STORE"
        Me.lblName30.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName30.WordWrap = False
        '
        'lblName31
        '
        Me.lblName31.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName31.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName31.LocationFloat = New DevExpress.Utils.PointFloat(452.7501!, 795.7709!)
        Me.lblName31.Name = "lblName31"
        Me.lblName31.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName31.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName31.StylePriority.UseBorders = False
        Me.lblName31.StylePriority.UseFont = False
        Me.lblName31.StylePriority.UseTextAlignment = False
        Me.lblName31.Text = "SAMPLE DRUG STORE"
        Me.lblName31.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName31.WordWrap = False
        '
        'lblName32
        '
        Me.lblName32.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName32.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName32.LocationFloat = New DevExpress.Utils.PointFloat(646.9568!, 795.7709!)
        Me.lblName32.Name = "lblName32"
        Me.lblName32.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName32.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName32.StylePriority.UseBorders = False
        Me.lblName32.StylePriority.UseFont = False
        Me.lblName32.StylePriority.UseTextAlignment = False
        Me.lblName32.Text = "SAMPLE DRUG STORE"
        Me.lblName32.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName32.WordWrap = False
        '
        'lblName33
        '
        Me.lblName33.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName33.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName33.LocationFloat = New DevExpress.Utils.PointFloat(62.5!, 900.375!)
        Me.lblName33.Name = "lblName33"
        Me.lblName33.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName33.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName33.StylePriority.UseBorders = False
        Me.lblName33.StylePriority.UseFont = False
        Me.lblName33.StylePriority.UseTextAlignment = False
        Me.lblName33.Text = "SAMPLE DRUG STORE"
        Me.lblName33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName33.WordWrap = False
        '
        'lblName34
        '
        Me.lblName34.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName34.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName34.LocationFloat = New DevExpress.Utils.PointFloat(261.4167!, 900.375!)
        Me.lblName34.Name = "lblName34"
        Me.lblName34.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName34.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName34.StylePriority.UseBorders = False
        Me.lblName34.StylePriority.UseFont = False
        Me.lblName34.StylePriority.UseTextAlignment = False
        Me.lblName34.Text = "SAMPLE DRUG STORE"
        Me.lblName34.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName34.WordWrap = False
        '
        'lblName35
        '
        Me.lblName35.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName35.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName35.LocationFloat = New DevExpress.Utils.PointFloat(452.7501!, 900.375!)
        Me.lblName35.Name = "lblName35"
        Me.lblName35.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName35.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName35.StylePriority.UseBorders = False
        Me.lblName35.StylePriority.UseFont = False
        Me.lblName35.StylePriority.UseTextAlignment = False
        Me.lblName35.Text = "SAMPLE DRUG STORE"
        Me.lblName35.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName35.WordWrap = False
        '
        'lblName36
        '
        Me.lblName36.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName36.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName36.LocationFloat = New DevExpress.Utils.PointFloat(645.9583!, 899.375!)
        Me.lblName36.Name = "lblName36"
        Me.lblName36.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName36.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName36.StylePriority.UseBorders = False
        Me.lblName36.StylePriority.UseFont = False
        Me.lblName36.StylePriority.UseTextAlignment = False
        Me.lblName36.Text = "SAMPLE DRUG STORE"
        Me.lblName36.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName36.WordWrap = False
        '
        'lblName5
        '
        Me.lblName5.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName5.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName5.LocationFloat = New DevExpress.Utils.PointFloat(63.37503!, 162.3333!)
        Me.lblName5.Name = "lblName5"
        Me.lblName5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName5.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName5.StylePriority.UseBorders = False
        Me.lblName5.StylePriority.UseFont = False
        Me.lblName5.StylePriority.UseTextAlignment = False
        Me.lblName5.Text = "SAMPLE DRUG STORE"
        Me.lblName5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName5.WordWrap = False
        '
        'lblName6
        '
        Me.lblName6.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName6.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName6.LocationFloat = New DevExpress.Utils.PointFloat(264.5417!, 162.3333!)
        Me.lblName6.Name = "lblName6"
        Me.lblName6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName6.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName6.StylePriority.UseBorders = False
        Me.lblName6.StylePriority.UseFont = False
        Me.lblName6.StylePriority.UseTextAlignment = False
        Me.lblName6.Text = "SAMPLE DRUG STORE"
        Me.lblName6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName6.WordWrap = False
        '
        'lblName7
        '
        Me.lblName7.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName7.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName7.LocationFloat = New DevExpress.Utils.PointFloat(455.0817!, 162.3333!)
        Me.lblName7.Name = "lblName7"
        Me.lblName7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName7.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName7.StylePriority.UseBorders = False
        Me.lblName7.StylePriority.UseFont = False
        Me.lblName7.StylePriority.UseTextAlignment = False
        Me.lblName7.Text = "SAMPLE DRUG STORE"
        Me.lblName7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName7.WordWrap = False
        '
        'lblName8
        '
        Me.lblName8.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName8.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName8.LocationFloat = New DevExpress.Utils.PointFloat(646.9568!, 162.3333!)
        Me.lblName8.Name = "lblName8"
        Me.lblName8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName8.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName8.StylePriority.UseBorders = False
        Me.lblName8.StylePriority.UseFont = False
        Me.lblName8.StylePriority.UseTextAlignment = False
        Me.lblName8.Text = "SAMPLE DRUG STORE"
        Me.lblName8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName8.WordWrap = False
        '
        'lblName9
        '
        Me.lblName9.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName9.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName9.LocationFloat = New DevExpress.Utils.PointFloat(60.66666!, 266.25!)
        Me.lblName9.Name = "lblName9"
        Me.lblName9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName9.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName9.StylePriority.UseBorders = False
        Me.lblName9.StylePriority.UseFont = False
        Me.lblName9.StylePriority.UseTextAlignment = False
        Me.lblName9.Text = "SAMPLE DRUG STORE"
        Me.lblName9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName9.WordWrap = False
        '
        'lblName10
        '
        Me.lblName10.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName10.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName10.LocationFloat = New DevExpress.Utils.PointFloat(263.2083!, 266.25!)
        Me.lblName10.Name = "lblName10"
        Me.lblName10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName10.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName10.StylePriority.UseBorders = False
        Me.lblName10.StylePriority.UseFont = False
        Me.lblName10.StylePriority.UseTextAlignment = False
        Me.lblName10.Text = "SAMPLE DRUG STORE"
        Me.lblName10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName10.WordWrap = False
        '
        'lblName11
        '
        Me.lblName11.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName11.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName11.LocationFloat = New DevExpress.Utils.PointFloat(454.2067!, 266.25!)
        Me.lblName11.Name = "lblName11"
        Me.lblName11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName11.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName11.StylePriority.UseBorders = False
        Me.lblName11.StylePriority.UseFont = False
        Me.lblName11.StylePriority.UseTextAlignment = False
        Me.lblName11.Text = "SAMPLE DRUG STORE"
        Me.lblName11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName11.WordWrap = False
        '
        'lblName12
        '
        Me.lblName12.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName12.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName12.LocationFloat = New DevExpress.Utils.PointFloat(647.75!, 266.25!)
        Me.lblName12.Name = "lblName12"
        Me.lblName12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName12.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName12.StylePriority.UseBorders = False
        Me.lblName12.StylePriority.UseFont = False
        Me.lblName12.StylePriority.UseTextAlignment = False
        Me.lblName12.Text = "SAMPLE DRUG STORE"
        Me.lblName12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName12.WordWrap = False
        '
        'lblName14
        '
        Me.lblName14.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName14.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName14.LocationFloat = New DevExpress.Utils.PointFloat(263.2083!, 369.875!)
        Me.lblName14.Name = "lblName14"
        Me.lblName14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName14.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName14.StylePriority.UseBorders = False
        Me.lblName14.StylePriority.UseFont = False
        Me.lblName14.StylePriority.UseTextAlignment = False
        Me.lblName14.Text = "SAMPLE DRUG STORE"
        Me.lblName14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName14.WordWrap = False
        '
        'lblName16
        '
        Me.lblName16.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName16.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName16.LocationFloat = New DevExpress.Utils.PointFloat(647.75!, 369.875!)
        Me.lblName16.Name = "lblName16"
        Me.lblName16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName16.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName16.StylePriority.UseBorders = False
        Me.lblName16.StylePriority.UseFont = False
        Me.lblName16.StylePriority.UseTextAlignment = False
        Me.lblName16.Text = "SAMPLE DRUG STORE"
        Me.lblName16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName16.WordWrap = False
        '
        'lblName13
        '
        Me.lblName13.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName13.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName13.LocationFloat = New DevExpress.Utils.PointFloat(60.66664!, 369.875!)
        Me.lblName13.Name = "lblName13"
        Me.lblName13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName13.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName13.StylePriority.UseBorders = False
        Me.lblName13.StylePriority.UseFont = False
        Me.lblName13.StylePriority.UseTextAlignment = False
        Me.lblName13.Text = "SAMPLE DRUG STORE"
        Me.lblName13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName13.WordWrap = False
        '
        'lblName15
        '
        Me.lblName15.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName15.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName15.LocationFloat = New DevExpress.Utils.PointFloat(456.2067!, 369.875!)
        Me.lblName15.Name = "lblName15"
        Me.lblName15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName15.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName15.StylePriority.UseBorders = False
        Me.lblName15.StylePriority.UseFont = False
        Me.lblName15.StylePriority.UseTextAlignment = False
        Me.lblName15.Text = "SAMPLE DRUG STORE"
        Me.lblName15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName15.WordWrap = False
        '
        'lblName3
        '
        Me.lblName3.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName3.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName3.LocationFloat = New DevExpress.Utils.PointFloat(454.2067!, 58.00004!)
        Me.lblName3.Name = "lblName3"
        Me.lblName3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName3.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName3.StylePriority.UseBorders = False
        Me.lblName3.StylePriority.UseFont = False
        Me.lblName3.StylePriority.UseTextAlignment = False
        Me.lblName3.Text = "SAMPLE DRUG STORE"
        Me.lblName3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName3.WordWrap = False
        '
        'lblName2
        '
        Me.lblName2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName2.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName2.LocationFloat = New DevExpress.Utils.PointFloat(263.2083!, 58.00004!)
        Me.lblName2.Name = "lblName2"
        Me.lblName2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName2.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName2.StylePriority.UseBorders = False
        Me.lblName2.StylePriority.UseFont = False
        Me.lblName2.StylePriority.UseTextAlignment = False
        Me.lblName2.Text = "SAMPLE DRUG STORE"
        Me.lblName2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName2.WordWrap = False
        '
        'lblName4
        '
        Me.lblName4.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName4.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName4.LocationFloat = New DevExpress.Utils.PointFloat(647.7493!, 58.00004!)
        Me.lblName4.Name = "lblName4"
        Me.lblName4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName4.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName4.StylePriority.UseBorders = False
        Me.lblName4.StylePriority.UseFont = False
        Me.lblName4.StylePriority.UseTextAlignment = False
        Me.lblName4.Text = "SAMPLE DRUG STORE"
        Me.lblName4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName4.WordWrap = False
        '
        'lblName1
        '
        Me.lblName1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblName1.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblName1.LocationFloat = New DevExpress.Utils.PointFloat(63.66666!, 58.00004!)
        Me.lblName1.Name = "lblName1"
        Me.lblName1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblName1.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblName1.StylePriority.UseBorders = False
        Me.lblName1.StylePriority.UseFont = False
        Me.lblName1.StylePriority.UseTextAlignment = False
        Me.lblName1.Text = "SAMPLE DRUG STORE"
        Me.lblName1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblName1.WordWrap = False
        '
        'lblDescription37
        '
        Me.lblDescription37.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription37.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription37.LocationFloat = New DevExpress.Utils.PointFloat(61.58339!, 961.25!)
        Me.lblDescription37.Name = "lblDescription37"
        Me.lblDescription37.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription37.SizeF = New System.Drawing.SizeF(108.1252!, 10.0!)
        Me.lblDescription37.StylePriority.UseBorders = False
        Me.lblDescription37.StylePriority.UseFont = False
        Me.lblDescription37.StylePriority.UseTextAlignment = False
        Me.lblDescription37.Text = "Item Description"
        Me.lblDescription37.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription37.WordWrap = False
        '
        'lblPrice37
        '
        Me.lblPrice37.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblPrice37.Font = New System.Drawing.Font("Calibri", 6.75!)
        Me.lblPrice37.LocationFloat = New DevExpress.Utils.PointFloat(61.58339!, 971.25!)
        Me.lblPrice37.Name = "lblPrice37"
        Me.lblPrice37.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice37.SizeF = New System.Drawing.SizeF(108.1252!, 15.0!)
        Me.lblPrice37.StylePriority.UseBorders = False
        Me.lblPrice37.StylePriority.UseFont = False
        Me.lblPrice37.StylePriority.UseTextAlignment = False
        Me.lblPrice37.Text = "Rs. 15,000"
        Me.lblPrice37.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription38
        '
        Me.lblDescription38.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription38.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription38.LocationFloat = New DevExpress.Utils.PointFloat(262.2917!, 961.25!)
        Me.lblDescription38.Name = "lblDescription38"
        Me.lblDescription38.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription38.SizeF = New System.Drawing.SizeF(108.1253!, 10.0!)
        Me.lblDescription38.StylePriority.UseBorders = False
        Me.lblDescription38.StylePriority.UseFont = False
        Me.lblDescription38.StylePriority.UseTextAlignment = False
        Me.lblDescription38.Text = "Item Description"
        Me.lblDescription38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription38.WordWrap = False
        '
        'lblDescription39
        '
        Me.lblDescription39.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription39.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription39.LocationFloat = New DevExpress.Utils.PointFloat(452.7501!, 961.25!)
        Me.lblDescription39.Name = "lblDescription39"
        Me.lblDescription39.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription39.SizeF = New System.Drawing.SizeF(108.1252!, 10.0!)
        Me.lblDescription39.StylePriority.UseBorders = False
        Me.lblDescription39.StylePriority.UseFont = False
        Me.lblDescription39.StylePriority.UseTextAlignment = False
        Me.lblDescription39.Text = "Item Description"
        Me.lblDescription39.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription39.WordWrap = False
        '
        'lblPrice38
        '
        Me.lblPrice38.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblPrice38.Font = New System.Drawing.Font("Calibri", 6.75!)
        Me.lblPrice38.LocationFloat = New DevExpress.Utils.PointFloat(262.2917!, 971.25!)
        Me.lblPrice38.Name = "lblPrice38"
        Me.lblPrice38.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice38.SizeF = New System.Drawing.SizeF(108.1253!, 15.0!)
        Me.lblPrice38.StylePriority.UseBorders = False
        Me.lblPrice38.StylePriority.UseFont = False
        Me.lblPrice38.StylePriority.UseTextAlignment = False
        Me.lblPrice38.Text = "Rs. 15,000"
        Me.lblPrice38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice39
        '
        Me.lblPrice39.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblPrice39.Font = New System.Drawing.Font("Calibri", 6.75!)
        Me.lblPrice39.LocationFloat = New DevExpress.Utils.PointFloat(453.2901!, 971.25!)
        Me.lblPrice39.Name = "lblPrice39"
        Me.lblPrice39.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice39.SizeF = New System.Drawing.SizeF(107.5852!, 15.0!)
        Me.lblPrice39.StylePriority.UseBorders = False
        Me.lblPrice39.StylePriority.UseFont = False
        Me.lblPrice39.StylePriority.UseTextAlignment = False
        Me.lblPrice39.Text = "Rs. 15,000"
        Me.lblPrice39.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl38
        '
        Me.BarCodeControl38.BackColor = System.Drawing.Color.White
        Me.BarCodeControl38.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl38.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl38.LocationFloat = New DevExpress.Utils.PointFloat(255.5001!, 985.25!)
        Me.BarCodeControl38.Module = 1.0!
        Me.BarCodeControl38.Name = "BarCodeControl38"
        Me.BarCodeControl38.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl38.SizeF = New System.Drawing.SizeF(125.0!, 32.0!)
        Me.BarCodeControl38.StylePriority.UseBackColor = False
        Me.BarCodeControl38.StylePriority.UseBorders = False
        Me.BarCodeControl38.StylePriority.UseFont = False
        Me.BarCodeControl38.StylePriority.UsePadding = False
        Me.BarCodeControl38.StylePriority.UseTextAlignment = False
        Me.BarCodeControl38.Symbology = UpcaGenerator1
        Me.BarCodeControl38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl39
        '
        Me.BarCodeControl39.BackColor = System.Drawing.Color.White
        Me.BarCodeControl39.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl39.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl39.LocationFloat = New DevExpress.Utils.PointFloat(447.2085!, 985.25!)
        Me.BarCodeControl39.Module = 1.0!
        Me.BarCodeControl39.Name = "BarCodeControl39"
        Me.BarCodeControl39.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl39.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl39.StylePriority.UseBackColor = False
        Me.BarCodeControl39.StylePriority.UseBorders = False
        Me.BarCodeControl39.StylePriority.UseFont = False
        Me.BarCodeControl39.StylePriority.UsePadding = False
        Me.BarCodeControl39.StylePriority.UseTextAlignment = False
        Me.BarCodeControl39.Symbology = UpcaGenerator2
        Me.BarCodeControl39.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl37
        '
        Me.BarCodeControl37.BackColor = System.Drawing.Color.White
        Me.BarCodeControl37.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl37.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl37.LocationFloat = New DevExpress.Utils.PointFloat(57.75003!, 985.25!)
        Me.BarCodeControl37.Module = 1.0!
        Me.BarCodeControl37.Name = "BarCodeControl37"
        Me.BarCodeControl37.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl37.SizeF = New System.Drawing.SizeF(131.0!, 32.0!)
        Me.BarCodeControl37.StylePriority.UseBackColor = False
        Me.BarCodeControl37.StylePriority.UseBorders = False
        Me.BarCodeControl37.StylePriority.UseFont = False
        Me.BarCodeControl37.StylePriority.UsePadding = False
        Me.BarCodeControl37.StylePriority.UseTextAlignment = False
        Me.BarCodeControl37.Symbology = UpcaGenerator3
        Me.BarCodeControl37.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl40
        '
        Me.BarCodeControl40.BackColor = System.Drawing.Color.White
        Me.BarCodeControl40.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl40.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl40.LocationFloat = New DevExpress.Utils.PointFloat(640.4168!, 985.25!)
        Me.BarCodeControl40.Module = 1.0!
        Me.BarCodeControl40.Name = "BarCodeControl40"
    End Sub

End Class
