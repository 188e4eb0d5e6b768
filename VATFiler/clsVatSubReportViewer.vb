' Builds and previews a report for one submitted VAT return. The caller sets iPk_VatSubmittedId
' and strCorrelation, then calls ShowVatSubReport. That method first runs GetTimeStampFromXml,
' which loads the stored response XML through GetVatFile, writes it to a temp file, parses it and
' leaves the accepted time in the shared strtime field. ShowVatSubReport then reads the return's
' detail row, fills the report labels and opens a modal preview.
Imports DevExpress.XtraEditors
Imports System.Data.Common

Public Class clsVatSubReportViewer
    ''' <summary>
    ''' The same id keys both the details lookup and the XML lookup, where it is matched against
    ''' FK_VatReturnID.
    ''' </summary>
    Public iPk_VatSubmittedId As Integer
    Public strCorrelation As String
    Dim dSubmitdate As Date
    ''' <summary>
    ''' Written only by GetTimeStampFromXml, and only when the XML has a SuccessResponse row;
    ''' otherwise it keeps its previous value, which starts empty.
    ''' </summary>
    Dim strtime As String = ""
    Public Sub ShowVatSubReport()
        Try
            ' Must run before the labels are filled because it sets strtime, which is shown on the
            ' timestamp label further down.
            GetTimeStampFromXml(iPk_VatSubmittedId)
            Dim objReportsClass As New clsReports
            Dim dtVat As DataTable

            dtVat = objReportsClass.GetVATSubmittedDetails(iPk_VatSubmittedId)

            ' Only the first row of the details table feeds the report.
            If Not IsNothing(dtVat) And dtVat.Rows.Count > 0 Then
                Dim objVatSubReport As New VATFiler.xtraRptVatSubmission
                Dim strStartup As String = Application.StartupPath
                objVatSubReport.lblCompanyName.Text = dtVat.Rows(0).Item("cCompanyName").ToString
                objVatSubReport.lblVatRegNo.Text = dtVat.Rows(0).Item("cVatRegNo").ToString
                objVatSubReport.lblPeriod.Text = GetPeriodFromDate(Convert.ToDateTime(dtVat.Rows(0).Item("dEndDate")))
                ' Day, short month and year are joined with spaces and the day is not padded, so a
                ' start date of the 1st of March in year Y reads "1 Mar Y".
                objVatSubReport.lblStartDate.Text = CStr(Convert.ToDateTime(dtVat.Rows(0).Item("dStartDate")).Day) & " " & getMonthInStringForm(Convert.ToDateTime(dtVat.Rows(0).Item("dStartDate")).Month) & " " & Convert.ToDateTime(dtVat.Rows(0).Item("dStartDate")).Year
                objVatSubReport.lblEndDate.Text = CStr(Convert.ToDateTime(dtVat.Rows(0).Item("dEndDate")).Day) & " " & getMonthInStringForm(Convert.ToDateTime(dtVat.Rows(0).Item("dEndDate")).Month) & " " & Convert.ToDateTime(dtVat.Rows(0).Item("dEndDate")).Year
                objVatSubReport.lblDueDate.Text = CStr(Convert.ToDateTime(dtVat.Rows(0).Item("dDueDate")).Day) & " " & getMonthInStringForm(Convert.ToDateTime(dtVat.Rows(0).Item("dDueDate")).Month) & " " & Convert.ToDateTime(dtVat.Rows(0).Item("dDueDate")).Year
                ' CStr formats the decimal with the current culture, so separators follow the
                ' machine's settings.
                objVatSubReport.lblVatDue.Text = "" & CStr(Convert.ToDecimal(dtVat.Rows(0).Item("fVATDueOutput")))
                objVatSubReport.lblVatDueAcquisition.Text = "" & CStr(Convert.ToDecimal(dtVat.Rows(0).Item("fVATDueEC")))
                objVatSubReport.lblTotalVatDue.Text = "" & CStr(Convert.ToDecimal(dtVat.Rows(0).Item("fTotalVAT")))
                objVatSubReport.lblVatReclaimed.Text = "" & CStr(Convert.ToDecimal(dtVat.Rows(0).Item("fInputVATReclaimed")))
                objVatSubReport.lblNetVat.Text = "" & CStr(Convert.ToDecimal(dtVat.Rows(0).Item("fNetVAT")))
                objVatSubReport.lblTotalSale.Text = "" & CStr(Convert.ToDecimal(dtVat.Rows(0).Item("fNetSaleOutput")))
                objVatSubReport.lblTotalPurchases.Text = "" & CStr(Convert.ToDecimal(dtVat.Rows(0).Item("fNetPurchaseInput")))
                objVatSubReport.lblTotalSupplies.Text = "" & CStr(Convert.ToDecimal(dtVat.Rows(0).Item("fNetECSupply")))
                objVatSubReport.lblTotalAcquisition.Text = "" & CStr(Convert.ToDecimal(dtVat.Rows(0).Item("fNetECAquisition")))

                ' The refund label appears when total VAT minus VAT reclaimed is negative, for
                ' example 100 minus 150 gives -50.
                If (Convert.ToDecimal(dtVat.Rows(0).Item("fTotalVAT")) - Convert.ToDecimal(dtVat.Rows(0).Item("fInputVATReclaimed"))) < 0 Then
                    objVatSubReport.lblVatRefund.Visible = True
                End If

                ' Turns the separator between the date and time parts of the accepted time into a
                ' space.
                strtime = strtime.Replace("T", " ")
                objVatSubReport.lblTimeStamp.Text = strtime.Replace("T", " ")
                objVatSubReport.lblCorelation.Text = strCorrelation
                objVatSubReport.ShowPreviewDialog()
            End If


        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#Region "Private Functions"

    ''' <summary>
    ''' There is no As clause, so the result is returned as Object. Substring(2, 2) expects a
    ''' four-digit year.
    ''' </summary>
    Private Function GetPeriodFromDate(ByVal dtDate As Date)
        Try

            Dim strPeriod As String = ""
            ' An end date in March 2024 gives "3-24".
            strPeriod = "" & dtDate.Month & "-" & dtDate.Year.ToString.Substring(2, 2)
            Return strPeriod
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing when no SQLite connection string is configured. The id is an Integer, so
    ''' concatenating it can only add digits to the query.
    ''' </summary>
    Public Function GetVatFile(ByVal iPk_VatSubmittedId As Integer) As DataTable
        Dim dtblVatFile As New DataTable
        Try
            Dim dbcCommand As DbCommand
            Dim strQuery As String
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then Return Nothing
            dbcCommand = GetCommand(_sqliteProviderName)
            strQuery = String.Empty
            strQuery = "Select cVATXML from trnvatSubmitted WHERE FK_VatReturnID = " & iPk_VatSubmittedId
            dbcCommand.CommandText = strQuery
            ' A timeout of 0 lets the query wait without limit.
            dbcCommand.CommandTimeout = 0
            dbcCommand.CommandType = CommandType.Text
            dtblVatFile = GetTable(dbcCommand, _sqliteProviderName, True)
            ' GetTable reports failures through ErrorMessage rather than throwing, so a non-empty
            ' message is turned into an exception here.
            If Not ErrorMessage = String.Empty Then Throw New Exception(ErrorMessage)
            Return dtblVatFile
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Function GetTimeStampFromXml(ByVal iPk_VatSubmittedId As Integer)
        Try
            Dim dtblVatFile As New DataTable
            Dim dsVatFile As New DataSet
            dtblVatFile = GetVatFile(iPk_VatSubmittedId)
            If dtblVatFile.Rows.Count > 0 Then
                ' The cVATXML column holds the response document as a byte array; only the first
                ' row is read.
                Dim bytFile() As Byte = CType(dtblVatFile.Rows(0)(0), Byte())
                Dim strfilename As String = "TempVat.xml"
                Try
                    ' Removes any earlier temp copy; a failed delete is ignored and File.Create
                    ' below overwrites the file anyway.
                    If IO.File.Exists(IO.Path.GetTempPath() & "\" & strfilename) Then
                        IO.File.Delete(IO.Path.GetTempPath() & "\" & strfilename)
                    End If
                Catch ex As Exception
                End Try

                ' The temp file is written only when the stored blob has bytes.
                If bytFile.Length > 0 Then
                    Dim fs As IO.FileStream = System.IO.File.Create(IO.Path.GetTempPath() & "\" & strfilename, bytFile.Length, IO.FileOptions.None)
                    fs.Write(bytFile, 0, bytFile.Length)
                    fs.Close()
                    fs = Nothing
                End If
                Dim xrsSettings As New Xml.XmlReaderSettings
                ' DTDs are ignored and no resolver is set, so external references in the XML are
                ' not fetched.
                xrsSettings.DtdProcessing = Xml.DtdProcessing.Ignore
                xrsSettings.XmlResolver = Nothing
                Using xrdVatFile As Xml.XmlReader = Xml.XmlReader.Create(IO.Path.GetTempPath() & "\" & strfilename, xrsSettings)
                    ' ReadXml infers tables from element names, which is how a SuccessResponse
                    ' element becomes a table with an AcceptedTime column.
                    dsVatFile.ReadXml(xrdVatFile)
                End Using
                If Not IsNothing(dsVatFile.Tables("SuccessResponse")) Then
                    If dsVatFile.Tables("SuccessResponse").Rows.Count > 0 Then
                        strtime = dsVatFile.Tables("SuccessResponse").Rows(0).Item("AcceptedTime")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors are shown here rather than rethrown, so ShowVatSubReport still builds the
            ' report, leaving strtime unchanged.
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region


    ''' <summary>
    ''' Maps 1 to 12 to three-letter month names. Any other value returns an empty string, and the
    ''' result is typed as Object.
    ''' </summary>
    Function getMonthInStringForm(ByVal intMonth As Integer)
        Dim strmonth As String = ""

        Select Case intMonth
            Case 1
                strmonth = "Jan"
            Case 2
                strmonth = "Feb"
            Case 3
                strmonth = "Mar"
            Case 4
                strmonth = "Apr"
            Case 5
                strmonth = "May"
            Case 6
                strmonth = "Jun"
            Case 7
                strmonth = "Jul"
            Case 8
                strmonth = "Aug"
            Case 9
                strmonth = "Sep"
            Case 10
                strmonth = "Oct"
            Case 11
                strmonth = "Nov"
            Case 12
                strmonth = "Dec"

        End Select

        Return strmonth
    End Function
End Class
