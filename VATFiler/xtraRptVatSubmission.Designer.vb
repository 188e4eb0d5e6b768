<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xtraRptVatSubmission
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
        Me.lblVatRefund = New DevExpress.XtraReports.UI.XRLabel
        Me.lblCorelation = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTimeStamp = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel18 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel19 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel20 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel21 = New DevExpress.XtraReports.UI.XRLabel
        Me.lblVatRegNo = New DevExpress.XtraReports.UI.XRLabel
        Me.lblPeriod = New DevExpress.XtraReports.UI.XRLabel
        Me.lblStartDate = New DevExpress.XtraReports.UI.XRLabel
        Me.lblEndDate = New DevExpress.XtraReports.UI.XRLabel
        Me.lblDueDate = New DevExpress.XtraReports.UI.XRLabel
        Me.lblVatDue = New DevExpress.XtraReports.UI.XRLabel
        Me.lblVatDueAcquisition = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTotalVatDue = New DevExpress.XtraReports.UI.XRLabel
        Me.lblVatReclaimed = New DevExpress.XtraReports.UI.XRLabel
        Me.lblNetVat = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTotalSale = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTotalPurchases = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTotalSupplies = New DevExpress.XtraReports.UI.XRLabel
        Me.lblTotalAcquisition = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.lblCompanyName = New DevExpress.XtraReports.UI.XRLabel
        Me.TopMarginBand1 = New DevExpress.XtraReports.UI.TopMarginBand
        Me.BottomMarginBand1 = New DevExpress.XtraReports.UI.BottomMarginBand
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.HeightF = 717.0!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblVatRefund, Me.lblCorelation, Me.lblTimeStamp, Me.XrLabel1, Me.XrLabel2, Me.XrLabel3, Me.XrLabel4, Me.XrLabel5, Me.XrLabel6, Me.XrLabel7, Me.XrLabel8, Me.XrLabel9, Me.XrLabel10, Me.XrLabel11, Me.XrLabel12, Me.XrLabel13, Me.XrLabel14, Me.XrLabel15, Me.XrLabel16, Me.XrLabel17, Me.XrLabel18, Me.XrLabel19, Me.XrLabel20, Me.XrLabel21, Me.lblVatRegNo, Me.lblPeriod, Me.lblStartDate, Me.lblEndDate, Me.lblDueDate, Me.lblVatDue, Me.lblVatDueAcquisition, Me.lblTotalVatDue, Me.lblVatReclaimed, Me.lblNetVat, Me.lblTotalSale, Me.lblTotalPurchases, Me.lblTotalSupplies, Me.lblTotalAcquisition})
        Me.PageHeader.HeightF = 758.0!
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.PageHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'lblVatRefund
        '
        Me.lblVatRefund.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVatRefund.ForeColor = System.Drawing.Color.Red
        Me.lblVatRefund.LocationFloat = New DevExpress.Utils.PointFloat(641.0!, 442.0!)
        Me.lblVatRefund.Name = "lblVatRefund"
        Me.lblVatRefund.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblVatRefund.SizeF = New System.Drawing.SizeF(17.0!, 25.0!)
        Me.lblVatRefund.StylePriority.UseFont = False
        Me.lblVatRefund.StylePriority.UseForeColor = False
        Me.lblVatRefund.Text = "R"
        Me.lblVatRefund.Visible = False
        '
        'lblCorelation
        '
        Me.lblCorelation.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCorelation.LocationFloat = New DevExpress.Utils.PointFloat(333.0!, 725.0!)
        Me.lblCorelation.Name = "lblCorelation"
        Me.lblCorelation.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCorelation.SizeF = New System.Drawing.SizeF(333.0!, 25.0!)
        Me.lblCorelation.StylePriority.UseFont = False
        '
        'lblTimeStamp
        '
        Me.lblTimeStamp.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeStamp.LocationFloat = New DevExpress.Utils.PointFloat(333.0!, 692.0!)
        Me.lblTimeStamp.Name = "lblTimeStamp"
        Me.lblTimeStamp.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTimeStamp.SizeF = New System.Drawing.SizeF(333.0!, 25.0!)
        Me.lblTimeStamp.StylePriority.UseFont = False
        Me.lblTimeStamp.Text = "lblTimeStamp"
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(8.0!, 8.0!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(492.0!, 25.0!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.Text = "Printed copy of submitted VAT return for your records. "
        '
        'XrLabel2
        '
        Me.XrLabel2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(8.0!, 50.0!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(350.0!, 25.0!)
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.Text = "THIS FOR YOUR RECORDS ONLY."
        '
        'XrLabel3
        '
        Me.XrLabel3.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(8.0!, 75.0!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(458.0!, 25.0!)
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = "DO NOT SEND THIS TO HM Revenue & Customs."
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel4
        '
        Me.XrLabel4.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(350.0!, 133.0!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(150.0!, 25.0!)
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.Text = "Registration Number :"
        '
        'XrLabel5
        '
        Me.XrLabel5.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(350.0!, 167.0!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(100.0!, 25.0!)
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.Text = "Period :"
        '
        'XrLabel6
        '
        Me.XrLabel6.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(350.0!, 200.0!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(117.0!, 25.0!)
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.Text = "For the Period :"
        '
        'XrLabel7
        '
        Me.XrLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(592.0!, 200.0!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(25.0!, 25.0!)
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.Text = "to"
        '
        'XrLabel8
        '
        Me.XrLabel8.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(350.0!, 242.0!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(142.0!, 42.0!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.Text = "Return due date if paid electronically :"
        '
        'XrLabel9
        '
        Me.XrLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(8.0!, 308.0!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(650.0!, 25.0!)
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.Text = "1  VAT due in this period on sales and other outputs"
        '
        'XrLabel10
        '
        Me.XrLabel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(8.0!, 342.0!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(650.0!, 25.0!)
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.Text = "2  VAT due in this period on acquisition from other EC Member States"
        '
        'XrLabel11
        '
        Me.XrLabel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(8.0!, 375.0!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(650.0!, 25.0!)
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.Text = "3  Total VAT due ( the sum of boxes 1 and 2 )"
        '
        'XrLabel12
        '
        Me.XrLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(8.0!, 408.0!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(650.0!, 25.0!)
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.Text = "4  VAT reclaimed in the period on purchases and other inputs (including acquisiti" & _
            "on from the EC )"
        '
        'XrLabel13
        '
        Me.XrLabel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(8.0!, 508.0!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(650.0!, 25.0!)
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.Text = "7  Total value of purchases and all other inputs excluding any VAT. Include your " & _
            "box 9 figure."
        '
        'XrLabel14
        '
        Me.XrLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(8.0!, 542.0!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(650.0!, 25.0!)
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.Text = "8  Total value of all supplies of goods and related costs, excluding any VAT, to o" & _
            "ther EC Mamber  States"
        '
        'XrLabel15
        '
        Me.XrLabel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(8.0!, 442.0!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(617.0!, 25.0!)
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.Text = "5  Net VAT to be paid to Customers or reclaimed by you ( Difference between boxes " & _
            "3 and 4 )"
        '
        'XrLabel16
        '
        Me.XrLabel16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(8.0!, 475.0!)
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.SizeF = New System.Drawing.SizeF(650.0!, 25.0!)
        Me.XrLabel16.StylePriority.UseFont = False
        Me.XrLabel16.Text = "6  Total value of sales and all other outputs excluding any VAT. Include your box" & _
            " 8 figure."
        '
        'XrLabel17
        '
        Me.XrLabel17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel17.LocationFloat = New DevExpress.Utils.PointFloat(8.0!, 575.0!)
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel17.SizeF = New System.Drawing.SizeF(650.0!, 25.0!)
        Me.XrLabel17.StylePriority.UseFont = False
        Me.XrLabel17.Text = "9  Total value of acquisition of goods and related costs excluding any VAT, from " & _
            "other EC member States"
        '
        'XrLabel18
        '
        Me.XrLabel18.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel18.LocationFloat = New DevExpress.Utils.PointFloat(25.0!, 650.0!)
        Me.XrLabel18.Name = "XrLabel18"
        Me.XrLabel18.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel18.SizeF = New System.Drawing.SizeF(133.0!, 25.0!)
        Me.XrLabel18.StylePriority.UseFont = False
        Me.XrLabel18.StylePriority.UseTextAlignment = False
        Me.XrLabel18.Text = "DECLARATION :"
        '
        'XrLabel19
        '
        Me.XrLabel19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel19.LocationFloat = New DevExpress.Utils.PointFloat(167.0!, 650.0!)
        Me.XrLabel19.Name = "XrLabel19"
        Me.XrLabel19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel19.SizeF = New System.Drawing.SizeF(550.0!, 42.0!)
        Me.XrLabel19.StylePriority.UseFont = False
        Me.XrLabel19.StylePriority.UseTextAlignment = False
        Me.XrLabel19.Text = "I confirm the data shown above is correct and wish to submit my electronic VAT de" & _
            "claration to HMRC."
        Me.XrLabel19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel20
        '
        Me.XrLabel20.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel20.LocationFloat = New DevExpress.Utils.PointFloat(25.0!, 692.0!)
        Me.XrLabel20.Name = "XrLabel20"
        Me.XrLabel20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel20.SizeF = New System.Drawing.SizeF(300.0!, 25.0!)
        Me.XrLabel20.StylePriority.UseFont = False
        Me.XrLabel20.StylePriority.UseTextAlignment = False
        Me.XrLabel20.Text = "RETURN SUCCESSFULLY SUBMITTED"
        '
        'XrLabel21
        '
        Me.XrLabel21.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel21.LocationFloat = New DevExpress.Utils.PointFloat(25.0!, 725.0!)
        Me.XrLabel21.Name = "XrLabel21"
        Me.XrLabel21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel21.SizeF = New System.Drawing.SizeF(300.0!, 25.0!)
        Me.XrLabel21.StylePriority.UseFont = False
        Me.XrLabel21.StylePriority.UseTextAlignment = False
        Me.XrLabel21.Text = "SUBMISSION RECEIPT REFERENCE :"
        '
        'lblVatRegNo
        '
        Me.lblVatRegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVatRegNo.LocationFloat = New DevExpress.Utils.PointFloat(508.0!, 133.0!)
        Me.lblVatRegNo.Name = "lblVatRegNo"
        Me.lblVatRegNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblVatRegNo.SizeF = New System.Drawing.SizeF(200.0!, 25.0!)
        Me.lblVatRegNo.StylePriority.UseFont = False
        Me.lblVatRegNo.Text = "lblVatRegNo"
        '
        'lblPeriod
        '
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.LocationFloat = New DevExpress.Utils.PointFloat(508.0!, 167.0!)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPeriod.SizeF = New System.Drawing.SizeF(200.0!, 25.0!)
        Me.lblPeriod.StylePriority.UseFont = False
        Me.lblPeriod.Text = "XrLabel22"
        '
        'lblStartDate
        '
        Me.lblStartDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartDate.LocationFloat = New DevExpress.Utils.PointFloat(508.0!, 200.0!)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblStartDate.SizeF = New System.Drawing.SizeF(83.0!, 25.0!)
        Me.lblStartDate.StylePriority.UseFont = False
        Me.lblStartDate.Text = "XrLabel22"
        '
        'lblEndDate
        '
        Me.lblEndDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndDate.LocationFloat = New DevExpress.Utils.PointFloat(617.0!, 200.0!)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblEndDate.SizeF = New System.Drawing.SizeF(92.0!, 25.0!)
        Me.lblEndDate.StylePriority.UseFont = False
        Me.lblEndDate.Text = "XrLabel22"
        '
        'lblDueDate
        '
        Me.lblDueDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDueDate.LocationFloat = New DevExpress.Utils.PointFloat(508.0!, 250.0!)
        Me.lblDueDate.Name = "lblDueDate"
        Me.lblDueDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDueDate.SizeF = New System.Drawing.SizeF(125.0!, 25.0!)
        Me.lblDueDate.StylePriority.UseFont = False
        Me.lblDueDate.Text = "XrLabel22"
        '
        'lblVatDue
        '
        Me.lblVatDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVatDue.LocationFloat = New DevExpress.Utils.PointFloat(658.0!, 308.0!)
        Me.lblVatDue.Name = "lblVatDue"
        Me.lblVatDue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblVatDue.SizeF = New System.Drawing.SizeF(83.0!, 25.0!)
        Me.lblVatDue.StylePriority.UseFont = False
        Me.lblVatDue.StylePriority.UseTextAlignment = False
        Me.lblVatDue.Text = "lblVatDue"
        Me.lblVatDue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'lblVatDueAcquisition
        '
        Me.lblVatDueAcquisition.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVatDueAcquisition.LocationFloat = New DevExpress.Utils.PointFloat(658.0!, 342.0!)
        Me.lblVatDueAcquisition.Name = "lblVatDueAcquisition"
        Me.lblVatDueAcquisition.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblVatDueAcquisition.SizeF = New System.Drawing.SizeF(83.0!, 25.0!)
        Me.lblVatDueAcquisition.StylePriority.UseFont = False
        Me.lblVatDueAcquisition.StylePriority.UseTextAlignment = False
        Me.lblVatDueAcquisition.Text = "lblVatDue"
        Me.lblVatDueAcquisition.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'lblTotalVatDue
        '
        Me.lblTotalVatDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalVatDue.LocationFloat = New DevExpress.Utils.PointFloat(658.0!, 375.0!)
        Me.lblTotalVatDue.Name = "lblTotalVatDue"
        Me.lblTotalVatDue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTotalVatDue.SizeF = New System.Drawing.SizeF(83.0!, 25.0!)
        Me.lblTotalVatDue.StylePriority.UseFont = False
        Me.lblTotalVatDue.StylePriority.UseTextAlignment = False
        Me.lblTotalVatDue.Text = "lblVatDue"
        Me.lblTotalVatDue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'lblVatReclaimed
        '
        Me.lblVatReclaimed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVatReclaimed.LocationFloat = New DevExpress.Utils.PointFloat(658.0!, 408.0!)
        Me.lblVatReclaimed.Name = "lblVatReclaimed"
        Me.lblVatReclaimed.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblVatReclaimed.SizeF = New System.Drawing.SizeF(83.0!, 25.0!)
        Me.lblVatReclaimed.StylePriority.UseFont = False
        Me.lblVatReclaimed.StylePriority.UseTextAlignment = False
        Me.lblVatReclaimed.Text = "lblVatDue"
        Me.lblVatReclaimed.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'lblNetVat
        '
        Me.lblNetVat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetVat.LocationFloat = New DevExpress.Utils.PointFloat(658.0!, 442.0!)
        Me.lblNetVat.Name = "lblNetVat"
        Me.lblNetVat.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblNetVat.SizeF = New System.Drawing.SizeF(83.0!, 25.0!)
        Me.lblNetVat.StylePriority.UseFont = False
        Me.lblNetVat.StylePriority.UseTextAlignment = False
        Me.lblNetVat.Text = "lblVatDue"
        Me.lblNetVat.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'lblTotalSale
        '
        Me.lblTotalSale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalSale.LocationFloat = New DevExpress.Utils.PointFloat(658.0!, 475.0!)
        Me.lblTotalSale.Name = "lblTotalSale"
        Me.lblTotalSale.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTotalSale.SizeF = New System.Drawing.SizeF(83.0!, 25.0!)
        Me.lblTotalSale.StylePriority.UseFont = False
        Me.lblTotalSale.StylePriority.UseTextAlignment = False
        Me.lblTotalSale.Text = "lblVatDue"
        Me.lblTotalSale.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'lblTotalPurchases
        '
        Me.lblTotalPurchases.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPurchases.LocationFloat = New DevExpress.Utils.PointFloat(658.0!, 508.0!)
        Me.lblTotalPurchases.Name = "lblTotalPurchases"
        Me.lblTotalPurchases.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTotalPurchases.SizeF = New System.Drawing.SizeF(83.0!, 25.0!)
        Me.lblTotalPurchases.StylePriority.UseFont = False
        Me.lblTotalPurchases.StylePriority.UseTextAlignment = False
        Me.lblTotalPurchases.Text = "lblVatDue"
        Me.lblTotalPurchases.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'lblTotalSupplies
        '
        Me.lblTotalSupplies.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalSupplies.LocationFloat = New DevExpress.Utils.PointFloat(658.0!, 542.0!)
        Me.lblTotalSupplies.Name = "lblTotalSupplies"
        Me.lblTotalSupplies.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTotalSupplies.SizeF = New System.Drawing.SizeF(83.0!, 25.0!)
        Me.lblTotalSupplies.StylePriority.UseFont = False
        Me.lblTotalSupplies.StylePriority.UseTextAlignment = False
        Me.lblTotalSupplies.Text = "lblVatDue"
        Me.lblTotalSupplies.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'lblTotalAcquisition
        '
        Me.lblTotalAcquisition.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAcquisition.LocationFloat = New DevExpress.Utils.PointFloat(658.0!, 575.0!)
        Me.lblTotalAcquisition.Name = "lblTotalAcquisition"
        Me.lblTotalAcquisition.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTotalAcquisition.SizeF = New System.Drawing.SizeF(83.0!, 25.0!)
        Me.lblTotalAcquisition.StylePriority.UseFont = False
        Me.lblTotalAcquisition.StylePriority.UseTextAlignment = False
        Me.lblTotalAcquisition.Text = "lblVatDue"
        Me.lblTotalAcquisition.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel24
        '
        Me.XrLabel24.LocationFloat = New DevExpress.Utils.PointFloat(300.0!, 0.0!)
        Me.XrLabel24.Name = "XrLabel24"
        Me.XrLabel24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel24.SizeF = New System.Drawing.SizeF(100.0!, 25.0!)
        Me.XrLabel24.Text = "XrLabel22"
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCompanyName})
        Me.ReportHeader.HeightF = 89.0!
        Me.ReportHeader.Name = "ReportHeader"
        Me.ReportHeader.StylePriority.UseTextAlignment = False
        Me.ReportHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblCompanyName
        '
        Me.lblCompanyName.Font = New System.Drawing.Font("Times New Roman", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCompanyName.SizeF = New System.Drawing.SizeF(741.0001!, 42.0!)
        Me.lblCompanyName.StylePriority.UseFont = False
        Me.lblCompanyName.Text = "Company Name"
        '
        'TopMarginBand1
        '
        Me.TopMarginBand1.HeightF = 75.0!
        Me.TopMarginBand1.Name = "TopMarginBand1"
        '
        'BottomMarginBand1
        '
        Me.BottomMarginBand1.Name = "BottomMarginBand1"
        '
        'PageFooter
        '
        Me.PageFooter.HeightF = 30.0!
        Me.PageFooter.Name = "PageFooter"
        Me.PageFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.PageFooter.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xtraRptVatSubmission
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.PageHeader, Me.PageFooter, Me.ReportHeader, Me.TopMarginBand1, Me.BottomMarginBand1})
        Me.Margins = New System.Drawing.Printing.Margins(70, 32, 75, 100)
        Me.Version = "11.2"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel19 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel18 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel21 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel20 As DevExpress.XtraReports.UI.XRLabel
    Public WithEvents lblVatRegNo As DevExpress.XtraReports.UI.XRLabel
    Public WithEvents lblDueDate As DevExpress.XtraReports.UI.XRLabel
    Public WithEvents lblEndDate As DevExpress.XtraReports.UI.XRLabel
    Public WithEvents lblStartDate As DevExpress.XtraReports.UI.XRLabel
    Public WithEvents lblPeriod As DevExpress.XtraReports.UI.XRLabel
    Public WithEvents lblTotalAcquisition As DevExpress.XtraReports.UI.XRLabel
    Public WithEvents lblTotalSupplies As DevExpress.XtraReports.UI.XRLabel
    Public WithEvents lblTotalPurchases As DevExpress.XtraReports.UI.XRLabel
    Public WithEvents lblTotalSale As DevExpress.XtraReports.UI.XRLabel
    Public WithEvents lblNetVat As DevExpress.XtraReports.UI.XRLabel
    Public WithEvents lblVatReclaimed As DevExpress.XtraReports.UI.XRLabel
    Public WithEvents lblTotalVatDue As DevExpress.XtraReports.UI.XRLabel
    Public WithEvents lblVatDueAcquisition As DevExpress.XtraReports.UI.XRLabel
    Public WithEvents lblVatDue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCorelation As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTimeStamp As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblVatRefund As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents lblCompanyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents TopMarginBand1 As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMarginBand1 As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
End Class
