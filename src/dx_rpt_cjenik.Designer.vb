<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dx_rpt_cjenik
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.V_cjenikAdapter1 = New SmartOffice.ds_cjenik_ugoTableAdapters.v_cjenikAdapter()
        Me.Ds_cjenik_ugo1 = New SmartOffice.ds_cjenik_ugo()
        Me.PageFooterBand1 = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.rptInfo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportHeaderBand1 = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine()
        Me.NazivKorisnika = New DevExpress.XtraReports.UI.XRLabel()
        Me.NazivReporta = New DevExpress.XtraReports.UI.XRLabel()
        Me.AdresaKorisnika = New DevExpress.XtraReports.UI.XRLabel()
        Me.mTel = New DevExpress.XtraReports.UI.XRLabel()
        Me.mFax = New DevExpress.XtraReports.UI.XRLabel()
        Me.mIBAN = New DevExpress.XtraReports.UI.XRLabel()
        Me.mOIB = New DevExpress.XtraReports.UI.XRLabel()
        Me.OIB = New DevExpress.XtraReports.UI.XRLabel()
        Me.IBAN = New DevExpress.XtraReports.UI.XRLabel()
        Me.Fax = New DevExpress.XtraReports.UI.XRLabel()
        Me.Telefon = New DevExpress.XtraReports.UI.XRLabel()
        Me.MT = New DevExpress.XtraReports.UI.XRLabel()
        Me.Kasa = New DevExpress.XtraReports.UI.XRLabel()
        Me.mKasa = New DevExpress.XtraReports.UI.XRLabel()
        Me.mMT = New DevExpress.XtraReports.UI.XRLabel()
        Me.Title = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.FieldCaption = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.PageInfo = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.DataField = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.TopMarginBand1 = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMarginBand1 = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.mOtvorenaCijena = New DevExpress.XtraReports.UI.XRLabel()
        Me.mDatumOd = New DevExpress.XtraReports.UI.XRLabel()
        Me.mMPC5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.mMPC4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.mMPC3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.mMPC2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.mMPC1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.mNazivArtikla = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me.Ds_cjenik_ugo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel9, Me.XrLabel10, Me.XrLabel11, Me.XrLabel12, Me.XrLabel13, Me.XrLabel14, Me.XrLabel15, Me.XrLabel16})
        Me.Detail.HeightF = 18.0!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel9
        '
        Me.XrLabel9.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "v_cjenik.NazivArtikla")})
        Me.XrLabel9.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(12.5!, 0.0!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(249.1667!, 18.0!)
        Me.XrLabel9.StyleName = "DataField"
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "XrLabel9"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel10
        '
        Me.XrLabel10.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "v_cjenik.MPC1")})
        Me.XrLabel10.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(276.6666!, 0.0!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(65.83334!, 18.0!)
        Me.XrLabel10.StyleName = "DataField"
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        Me.XrLabel10.Text = "XrLabel10"
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel11
        '
        Me.XrLabel11.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "v_cjenik.MPC2")})
        Me.XrLabel11.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(351.6666!, 0.0!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(65.83334!, 18.0!)
        Me.XrLabel11.StyleName = "DataField"
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        Me.XrLabel11.Text = "XrLabel11"
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel12
        '
        Me.XrLabel12.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "v_cjenik.MPC3")})
        Me.XrLabel12.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(426.6666!, 0.0!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(65.83334!, 18.0!)
        Me.XrLabel12.StyleName = "DataField"
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        Me.XrLabel12.Text = "XrLabel12"
        Me.XrLabel12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel13
        '
        Me.XrLabel13.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "v_cjenik.MPC4")})
        Me.XrLabel13.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(501.6666!, 0.0!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(65.83334!, 18.0!)
        Me.XrLabel13.StyleName = "DataField"
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        Me.XrLabel13.Text = "XrLabel13"
        Me.XrLabel13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel14
        '
        Me.XrLabel14.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "v_cjenik.MPC5")})
        Me.XrLabel14.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(576.6666!, 0.0!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(65.83334!, 18.0!)
        Me.XrLabel14.StyleName = "DataField"
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.StylePriority.UseTextAlignment = False
        Me.XrLabel14.Text = "XrLabel14"
        Me.XrLabel14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel15
        '
        Me.XrLabel15.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "v_cjenik.DatumOd")})
        Me.XrLabel15.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(651.6666!, 0.0!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(65.83334!, 18.0!)
        Me.XrLabel15.StyleName = "DataField"
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.StylePriority.UseTextAlignment = False
        Me.XrLabel15.Text = "XrLabel15"
        Me.XrLabel15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel16
        '
        Me.XrLabel16.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "v_cjenik.OtvorenaCijena")})
        Me.XrLabel16.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(736.6667!, 0.0!)
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.SizeF = New System.Drawing.SizeF(65.83319!, 18.0!)
        Me.XrLabel16.StyleName = "DataField"
        Me.XrLabel16.StylePriority.UseFont = False
        Me.XrLabel16.StylePriority.UseTextAlignment = False
        Me.XrLabel16.Text = "XrLabel16"
        Me.XrLabel16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'V_cjenikAdapter1
        '
        Me.V_cjenikAdapter1.ClearBeforeFill = True
        '
        'Ds_cjenik_ugo1
        '
        Me.Ds_cjenik_ugo1.DataSetName = "ds_cjenik_ugo"
        Me.Ds_cjenik_ugo1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'PageFooterBand1
        '
        Me.PageFooterBand1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.rptInfo})
        Me.PageFooterBand1.HeightF = 29.0!
        Me.PageFooterBand1.Name = "PageFooterBand1"
        '
        'rptInfo
        '
        Me.rptInfo.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rptInfo.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.rptInfo.Name = "rptInfo"
        Me.rptInfo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.rptInfo.SizeF = New System.Drawing.SizeF(805.0!, 23.0!)
        Me.rptInfo.StylePriority.UseFont = False
        Me.rptInfo.StylePriority.UseTextAlignment = False
        Me.rptInfo.Text = "rptInfo"
        Me.rptInfo.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'ReportHeaderBand1
        '
        Me.ReportHeaderBand1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine2, Me.NazivKorisnika, Me.NazivReporta, Me.AdresaKorisnika, Me.mTel, Me.mFax, Me.mIBAN, Me.mOIB, Me.OIB, Me.IBAN, Me.Fax, Me.Telefon, Me.MT, Me.Kasa, Me.mKasa, Me.mMT})
        Me.ReportHeaderBand1.HeightF = 167.6666!
        Me.ReportHeaderBand1.Name = "ReportHeaderBand1"
        '
        'XrLine2
        '
        Me.XrLine2.LocationFloat = New DevExpress.Utils.PointFloat(10.41667!, 152.0833!)
        Me.XrLine2.Name = "XrLine2"
        Me.XrLine2.SizeF = New System.Drawing.SizeF(330.2083!, 10.41667!)
        '
        'NazivKorisnika
        '
        Me.NazivKorisnika.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NazivKorisnika.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 10.00001!)
        Me.NazivKorisnika.Name = "NazivKorisnika"
        Me.NazivKorisnika.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.NazivKorisnika.SizeF = New System.Drawing.SizeF(330.0!, 23.0!)
        Me.NazivKorisnika.StylePriority.UseFont = False
        Me.NazivKorisnika.StylePriority.UseTextAlignment = False
        Me.NazivKorisnika.Text = "NazivKorisnika"
        Me.NazivKorisnika.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'NazivReporta
        '
        Me.NazivReporta.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.NazivReporta.BorderWidth = 2
        Me.NazivReporta.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NazivReporta.LocationFloat = New DevExpress.Utils.PointFloat(464.4999!, 10.00001!)
        Me.NazivReporta.Name = "NazivReporta"
        Me.NazivReporta.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.NazivReporta.SizeF = New System.Drawing.SizeF(330.0!, 33.0!)
        Me.NazivReporta.StyleName = "Title"
        Me.NazivReporta.StylePriority.UseBorders = False
        Me.NazivReporta.StylePriority.UseBorderWidth = False
        Me.NazivReporta.StylePriority.UseFont = False
        Me.NazivReporta.StylePriority.UseTextAlignment = False
        Me.NazivReporta.Text = "NazivReporta"
        Me.NazivReporta.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'AdresaKorisnika
        '
        Me.AdresaKorisnika.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.AdresaKorisnika.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 33.00001!)
        Me.AdresaKorisnika.Name = "AdresaKorisnika"
        Me.AdresaKorisnika.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.AdresaKorisnika.SizeF = New System.Drawing.SizeF(330.0!, 23.0!)
        Me.AdresaKorisnika.StylePriority.UseFont = False
        Me.AdresaKorisnika.StylePriority.UseTextAlignment = False
        Me.AdresaKorisnika.Text = "AdresaKorisnika"
        Me.AdresaKorisnika.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'mTel
        '
        Me.mTel.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mTel.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 56.00001!)
        Me.mTel.Name = "mTel"
        Me.mTel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.mTel.SizeF = New System.Drawing.SizeF(90.41666!, 23.0!)
        Me.mTel.StylePriority.UseFont = False
        Me.mTel.StylePriority.UseTextAlignment = False
        Me.mTel.Text = "Telefon"
        Me.mTel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'mFax
        '
        Me.mFax.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mFax.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 79.00002!)
        Me.mFax.Name = "mFax"
        Me.mFax.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.mFax.SizeF = New System.Drawing.SizeF(90.41666!, 23.0!)
        Me.mFax.StylePriority.UseFont = False
        Me.mFax.StylePriority.UseTextAlignment = False
        Me.mFax.Text = "Fax"
        Me.mFax.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'mIBAN
        '
        Me.mIBAN.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mIBAN.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 102.0!)
        Me.mIBAN.Name = "mIBAN"
        Me.mIBAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.mIBAN.SizeF = New System.Drawing.SizeF(90.41666!, 23.0!)
        Me.mIBAN.StylePriority.UseFont = False
        Me.mIBAN.StylePriority.UseTextAlignment = False
        Me.mIBAN.Text = "mIBAN"
        Me.mIBAN.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'mOIB
        '
        Me.mOIB.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mOIB.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 125.0!)
        Me.mOIB.Name = "mOIB"
        Me.mOIB.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.mOIB.SizeF = New System.Drawing.SizeF(90.41666!, 23.0!)
        Me.mOIB.StylePriority.UseFont = False
        Me.mOIB.StylePriority.UseTextAlignment = False
        Me.mOIB.Text = "mOIB"
        Me.mOIB.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'OIB
        '
        Me.OIB.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.OIB.LocationFloat = New DevExpress.Utils.PointFloat(100.4166!, 125.0!)
        Me.OIB.Name = "OIB"
        Me.OIB.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.OIB.SizeF = New System.Drawing.SizeF(239.5833!, 23.0!)
        Me.OIB.StylePriority.UseFont = False
        Me.OIB.StylePriority.UseTextAlignment = False
        Me.OIB.Text = "OIB"
        Me.OIB.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'IBAN
        '
        Me.IBAN.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.IBAN.LocationFloat = New DevExpress.Utils.PointFloat(100.4166!, 102.0!)
        Me.IBAN.Name = "IBAN"
        Me.IBAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.IBAN.SizeF = New System.Drawing.SizeF(239.5833!, 23.0!)
        Me.IBAN.StylePriority.UseFont = False
        Me.IBAN.StylePriority.UseTextAlignment = False
        Me.IBAN.Text = "IBAN"
        Me.IBAN.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Fax
        '
        Me.Fax.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Fax.LocationFloat = New DevExpress.Utils.PointFloat(100.4166!, 79.00003!)
        Me.Fax.Name = "Fax"
        Me.Fax.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Fax.SizeF = New System.Drawing.SizeF(239.5833!, 23.0!)
        Me.Fax.StylePriority.UseFont = False
        Me.Fax.StylePriority.UseTextAlignment = False
        Me.Fax.Text = "Fax"
        Me.Fax.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Telefon
        '
        Me.Telefon.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Telefon.LocationFloat = New DevExpress.Utils.PointFloat(100.4166!, 56.00001!)
        Me.Telefon.Name = "Telefon"
        Me.Telefon.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Telefon.SizeF = New System.Drawing.SizeF(239.5833!, 23.0!)
        Me.Telefon.StylePriority.UseFont = False
        Me.Telefon.StylePriority.UseTextAlignment = False
        Me.Telefon.Text = "Telefon"
        Me.Telefon.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'MT
        '
        Me.MT.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.MT.LocationFloat = New DevExpress.Utils.PointFloat(554.9166!, 102.0!)
        Me.MT.Name = "MT"
        Me.MT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.MT.SizeF = New System.Drawing.SizeF(239.5833!, 23.0!)
        Me.MT.StylePriority.UseFont = False
        Me.MT.StylePriority.UseTextAlignment = False
        Me.MT.Text = "MT"
        Me.MT.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Kasa
        '
        Me.Kasa.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Kasa.LocationFloat = New DevExpress.Utils.PointFloat(554.9166!, 125.0!)
        Me.Kasa.Name = "Kasa"
        Me.Kasa.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Kasa.SizeF = New System.Drawing.SizeF(239.5833!, 23.0!)
        Me.Kasa.StylePriority.UseFont = False
        Me.Kasa.StylePriority.UseTextAlignment = False
        Me.Kasa.Text = "Kasa"
        Me.Kasa.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'mKasa
        '
        Me.mKasa.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mKasa.LocationFloat = New DevExpress.Utils.PointFloat(464.4999!, 125.0!)
        Me.mKasa.Name = "mKasa"
        Me.mKasa.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.mKasa.SizeF = New System.Drawing.SizeF(90.41666!, 23.0!)
        Me.mKasa.StylePriority.UseFont = False
        Me.mKasa.StylePriority.UseTextAlignment = False
        Me.mKasa.Text = "Kasa:"
        Me.mKasa.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'mMT
        '
        Me.mMT.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mMT.LocationFloat = New DevExpress.Utils.PointFloat(464.4999!, 102.0!)
        Me.mMT.Name = "mMT"
        Me.mMT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.mMT.SizeF = New System.Drawing.SizeF(90.41666!, 23.0!)
        Me.mMT.StylePriority.UseFont = False
        Me.mMT.StylePriority.UseTextAlignment = False
        Me.mMT.Text = "MT:"
        Me.mMT.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Title
        '
        Me.Title.BackColor = System.Drawing.Color.Transparent
        Me.Title.BorderColor = System.Drawing.Color.Black
        Me.Title.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Title.BorderWidth = 1
        Me.Title.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Title.ForeColor = System.Drawing.Color.Maroon
        Me.Title.Name = "Title"
        '
        'FieldCaption
        '
        Me.FieldCaption.BackColor = System.Drawing.Color.Transparent
        Me.FieldCaption.BorderColor = System.Drawing.Color.Black
        Me.FieldCaption.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.FieldCaption.BorderWidth = 1
        Me.FieldCaption.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.FieldCaption.ForeColor = System.Drawing.Color.Maroon
        Me.FieldCaption.Name = "FieldCaption"
        '
        'PageInfo
        '
        Me.PageInfo.BackColor = System.Drawing.Color.Transparent
        Me.PageInfo.BorderColor = System.Drawing.Color.Black
        Me.PageInfo.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.PageInfo.BorderWidth = 1
        Me.PageInfo.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PageInfo.ForeColor = System.Drawing.Color.Black
        Me.PageInfo.Name = "PageInfo"
        '
        'DataField
        '
        Me.DataField.BackColor = System.Drawing.Color.Transparent
        Me.DataField.BorderColor = System.Drawing.Color.Black
        Me.DataField.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.DataField.BorderWidth = 1
        Me.DataField.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.DataField.ForeColor = System.Drawing.Color.Black
        Me.DataField.Name = "DataField"
        Me.DataField.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'TopMarginBand1
        '
        Me.TopMarginBand1.HeightF = 7.458337!
        Me.TopMarginBand1.Name = "TopMarginBand1"
        '
        'BottomMarginBand1
        '
        Me.BottomMarginBand1.HeightF = 6.0!
        Me.BottomMarginBand1.Name = "BottomMarginBand1"
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine1, Me.mOtvorenaCijena, Me.mDatumOd, Me.mMPC5, Me.mMPC4, Me.mMPC3, Me.mMPC2, Me.mMPC1, Me.mNazivArtikla})
        Me.PageHeader.HeightF = 42.70833!
        Me.PageHeader.Name = "PageHeader"
        '
        'XrLine1
        '
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(12.5!, 37.5!)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.SizeF = New System.Drawing.SizeF(793.75!, 4.166668!)
        '
        'mOtvorenaCijena
        '
        Me.mOtvorenaCijena.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mOtvorenaCijena.LocationFloat = New DevExpress.Utils.PointFloat(736.6667!, 10.00001!)
        Me.mOtvorenaCijena.Name = "mOtvorenaCijena"
        Me.mOtvorenaCijena.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.mOtvorenaCijena.SizeF = New System.Drawing.SizeF(65.83334!, 23.0!)
        Me.mOtvorenaCijena.StylePriority.UseFont = False
        Me.mOtvorenaCijena.StylePriority.UseTextAlignment = False
        Me.mOtvorenaCijena.Text = "Otv.cijena"
        Me.mOtvorenaCijena.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'mDatumOd
        '
        Me.mDatumOd.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mDatumOd.LocationFloat = New DevExpress.Utils.PointFloat(651.6666!, 10.00001!)
        Me.mDatumOd.Name = "mDatumOd"
        Me.mDatumOd.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.mDatumOd.SizeF = New System.Drawing.SizeF(65.83334!, 23.0!)
        Me.mDatumOd.StylePriority.UseFont = False
        Me.mDatumOd.StylePriority.UseTextAlignment = False
        Me.mDatumOd.Text = "Datum od"
        Me.mDatumOd.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'mMPC5
        '
        Me.mMPC5.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mMPC5.LocationFloat = New DevExpress.Utils.PointFloat(576.6666!, 10.00001!)
        Me.mMPC5.Name = "mMPC5"
        Me.mMPC5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.mMPC5.SizeF = New System.Drawing.SizeF(65.83334!, 23.0!)
        Me.mMPC5.StylePriority.UseFont = False
        Me.mMPC5.StylePriority.UseTextAlignment = False
        Me.mMPC5.Text = "MPC5"
        Me.mMPC5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'mMPC4
        '
        Me.mMPC4.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mMPC4.LocationFloat = New DevExpress.Utils.PointFloat(501.6667!, 10.00001!)
        Me.mMPC4.Name = "mMPC4"
        Me.mMPC4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.mMPC4.SizeF = New System.Drawing.SizeF(65.83334!, 23.0!)
        Me.mMPC4.StylePriority.UseFont = False
        Me.mMPC4.StylePriority.UseTextAlignment = False
        Me.mMPC4.Text = "MPC4"
        Me.mMPC4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'mMPC3
        '
        Me.mMPC3.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mMPC3.LocationFloat = New DevExpress.Utils.PointFloat(426.6667!, 10.00001!)
        Me.mMPC3.Name = "mMPC3"
        Me.mMPC3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.mMPC3.SizeF = New System.Drawing.SizeF(65.83334!, 23.0!)
        Me.mMPC3.StylePriority.UseFont = False
        Me.mMPC3.StylePriority.UseTextAlignment = False
        Me.mMPC3.Text = "MPC3"
        Me.mMPC3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'mMPC2
        '
        Me.mMPC2.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mMPC2.LocationFloat = New DevExpress.Utils.PointFloat(351.6666!, 10.00001!)
        Me.mMPC2.Name = "mMPC2"
        Me.mMPC2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.mMPC2.SizeF = New System.Drawing.SizeF(65.83334!, 23.0!)
        Me.mMPC2.StylePriority.UseFont = False
        Me.mMPC2.StylePriority.UseTextAlignment = False
        Me.mMPC2.Text = "MPC2"
        Me.mMPC2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'mMPC1
        '
        Me.mMPC1.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mMPC1.LocationFloat = New DevExpress.Utils.PointFloat(276.6666!, 10.00001!)
        Me.mMPC1.Name = "mMPC1"
        Me.mMPC1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.mMPC1.SizeF = New System.Drawing.SizeF(65.83334!, 23.0!)
        Me.mMPC1.StylePriority.UseFont = False
        Me.mMPC1.StylePriority.UseTextAlignment = False
        Me.mMPC1.Text = "MPC1"
        Me.mMPC1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'mNazivArtikla
        '
        Me.mNazivArtikla.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mNazivArtikla.LocationFloat = New DevExpress.Utils.PointFloat(12.5!, 10.00001!)
        Me.mNazivArtikla.Name = "mNazivArtikla"
        Me.mNazivArtikla.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.mNazivArtikla.SizeF = New System.Drawing.SizeF(249.1667!, 23.0!)
        Me.mNazivArtikla.StylePriority.UseFont = False
        Me.mNazivArtikla.StylePriority.UseTextAlignment = False
        Me.mNazivArtikla.Text = "Naziv artikla"
        Me.mNazivArtikla.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'dx_rpt_cjenik
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.PageFooterBand1, Me.ReportHeaderBand1, Me.TopMarginBand1, Me.BottomMarginBand1, Me.PageHeader})
        Me.DataAdapter = Me.V_cjenikAdapter1
        Me.DataMember = "v_cjenik"
        Me.DataSource = Me.Ds_cjenik_ugo1
        Me.Margins = New System.Drawing.Printing.Margins(25, 18, 7, 6)
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.Title, Me.FieldCaption, Me.PageInfo, Me.DataField})
        Me.Version = "12.2"
        CType(Me.Ds_cjenik_ugo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents V_cjenikAdapter1 As SmartOffice.ds_cjenik_ugoTableAdapters.v_cjenikAdapter
    Friend WithEvents Ds_cjenik_ugo1 As SmartOffice.ds_cjenik_ugo
    Friend WithEvents PageFooterBand1 As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents ReportHeaderBand1 As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents NazivReporta As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Title As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents FieldCaption As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents PageInfo As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents DataField As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents TopMarginBand1 As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMarginBand1 As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents rptInfo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents NazivKorisnika As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents AdresaKorisnika As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents mFax As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents mTel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents mOIB As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents mIBAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Telefon As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Fax As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents IBAN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents OIB As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents mMT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents mKasa As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Kasa As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents MT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents mOtvorenaCijena As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents mDatumOd As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents mMPC5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents mMPC4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents mMPC3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents mMPC2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents mMPC1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents mNazivArtikla As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine2 As DevExpress.XtraReports.UI.XRLine
End Class
