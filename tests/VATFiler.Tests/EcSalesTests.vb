''' <summary>
''' Starts the VIES stand-in (stubs/VIES, built with the solution) on a free port of 127.0.0.1 and
''' points the loaded config's checkVatPort endpoint at it: each new checkVatPortTypeClient reads
''' that section (Mono hands out the loaded section itself; the file is left as it is).
''' </summary>
Public Class ViesStandIn
    Implements IDisposable

    Private ReadOnly server As Process

    Public Sub New()
        Dim port As Integer
        server = TestData.StandIn("VIES", port)
        CType(System.Configuration.ConfigurationManager.GetSection("system.serviceModel/client"), System.ServiceModel.Configuration.ClientSection).Endpoints(0).Address = New Uri("http://127.0.0.1:" & port & "/")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
    End Sub
End Class

Public Class EcSalesTests
    Implements IClassFixture(Of ViesStandIn)

    ''' <summary>Types the text into the cell of the EC Sales grid as a user does (a drop-down cell picks the item).</summary>
    Public Shared Sub Enter(frm As frmECSalesList, row As Integer, col As DevExpress.XtraGrid.Columns.GridColumn, text As String)
        Application.DoEvents()
        Dim d = frm.grdECSales.Controls.OfType(Of DataGridView).First()
        d.CurrentCell = d.Rows(row).Cells.Cast(Of DataGridViewCell).First(Function(c) c.OwningColumn.Tag Is col)
        If TypeOf d.CurrentCell Is DataGridViewComboBoxCell Then
            d.CurrentCell.Value = text
        Else
            d.BeginEdit(True)
            d.EditingControl.Text = text
            d.EndEdit()
        End If
        Application.DoEvents()
    End Sub

    Private Shared Sub EnterLine(frm As frmECSalesList, row As Integer, customer As String, country As String, vat As String, total As String)
        Enter(frm, row, frm.gcCust, customer)
        If country <> "" Then Enter(frm, row, frm.gcCountryCode, country)
        Enter(frm, row, frm.gcVatRegNo, vat)
        Enter(frm, row, frm.gcTotalSale, total)
    End Sub

    ''' <summary>
    ''' Presses Save. CheckVat calls the service synchronously on the UI thread; under Mono the
    ''' HttpWebRequest under WCF at times posts a step to that thread's SynchronizationContext and
    ''' then waits for it (a one-minute stall, then "The operation has timed out."), so the context
    ''' is taken off the thread first.
    ''' </summary>
    Private Shared Sub Save(frm As frmECSalesList)
        Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
        frm.btnSubmit.PerformClick()
    End Sub

    ''' <summary>Logs in, adds a VAT company and an EC schedule with the program's forms, and opens Add EC Sales Details.</summary>
    Private Shared Function OpenEcSales() As frmManageECSalesList
        TestData.LoginAsAdmin()
        Dim schedule As New frmECScheduleMaster
        schedule.Show()
        schedule.txtScheduleTitle.Text = "January"
        schedule.lkpCompany.EditValue = NewCompany("Harbour Trading Ltd")
        schedule.btnSave.PerformClick()
        Dim manage = OpenScreen(Of frmManageECSalesList)("Add EC Sales Details")
        manage.btnShowAll.PerformClick()
        Return manage
    End Function

    <Fact>
    Public Sub ManualLinesAreCheckedWithViesAndSavedWithTheUnknownNumberMarked()
        Using closer As New MessageBoxCloser
            Dim manage = OpenEcSales()
            closer.OnShown(Of frmECSalesList)(Sub(frm)
                                                  frm.rdbEnterManually.Checked = True
                                                  EnterLine(frm, 0, "Nordwind", "Germany", "811907980", "1500")
                                                  EnterLine(frm, 1, "Lac Services", "France", "12345678901", "2300")
                                                  Enter(frm, 1, frm.grdColIndicator, "3-Services")
                                                  Save(frm)
                                              End Sub, "btnExit")
            manage.btnAddEC.PerformClick()
            Assert.Equal("VAT numbers are invalid for following Customers." & vbCrLf & "Lac Services : 12345678901", closer.Messages(closer.Messages.Count - 2))
            Assert.Equal("Record saved successfully.", closer.Last)
            Dim saved = TestData.Query("select cCustomerName, cCountryCode, cVatNo, fTotalSales, iIndicator, bIsValidEntry, bIsManual, cSubRef from TrnECSales order by PK_ECSalesID")
            Assert.Equal({"Nordwind|DE|811907980|1500|0|0|1|Nordwind0", "Lac Services|FR|12345678901|2300|3|1|1|Lac Services1"}, saved.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
            ' Saved again, the lines keep their references.
            closer.OnShown(Of frmECSalesList)(Sub(frm) Save(frm), "btnExit")
            manage.btnAddEC.PerformClick()
            Assert.Equal("Record updated successfully.", closer.Last)
            Assert.Equal({"Nordwind0", "Lac Services1"}, TestData.Query("select cSubRef from TrnECSales order by PK_ECSalesID").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        End Using
    End Sub

    <Fact>
    Public Sub ServiceFaultAbortsTheSaveWithItsMessage()
        Using closer As New MessageBoxCloser
            Dim manage = OpenEcSales()
            closer.OnShown(Of frmECSalesList)(Sub(frm)
                                                  frm.rdbEnterManually.Checked = True
                                                  EnterLine(frm, 0, "Nordwind", "Germany", "811907980", "1500")
                                                  ' 13 characters: the service answers with the fault INVALID_INPUT.
                                                  EnterLine(frm, 1, "Ferri", "Italy", "1234567890123", "700")
                                                  Save(frm)
                                              End Sub, "btnExit")
            manage.btnAddEC.PerformClick()
            Assert.Equal("INVALID_INPUT", closer.Last)
            Assert.Equal(0L, TestData.Query("select count(*) from TrnECSales").Rows(0)(0))
        End Using
    End Sub

    <Fact>
    Public Sub SaveNeedsCountryAndTotalAndEachIndicatorOncePerCustomer()
        Using closer As New MessageBoxCloser
            Dim manage = OpenEcSales()
            Dim copied As Object = Nothing
            closer.OnShown(Of frmECSalesList)(Sub(frm)
                                                  frm.rdbEnterManually.Checked = True
                                                  EnterLine(frm, 0, "Acme", "", "123", "0")
                                                  Save(frm)
                                                  Enter(frm, 0, frm.gcCountryCode, "Germany")
                                                  Save(frm)
                                                  Enter(frm, 0, frm.gcTotalSale, "100")
                                                  ' Typing the customer on the last line adds a new line; a VAT number goes to every line of that customer and country.
                                                  Enter(frm, 0, frm.gcCust, "Acme")
                                                  EnterLine(frm, 1, "Acme", "Germany", "811907980", "200")
                                                  copied = frm.gvECSalesList.GetRowCellValue(0, "VatReg")
                                                  Save(frm)
                                                  ' An unknown VAT number does not pass the lines by the indicator check.
                                                  Enter(frm, 0, frm.gcVatRegNo, "123")
                                                  Save(frm)
                                              End Sub, "btnExit")
            manage.btnAddEC.PerformClick()
            Dim duplicate As String = "You have selected same indicator values with same country for following customers." & vbCrLf & "You can select indicator value for same customer with same country only once." & vbCrLf & "Acme" & vbCrLf
            Assert.Equal({"Please select Country for the Customer 'Acme'", "Please enter TotalSupply value greater than zero for the Customer 'Acme'", duplicate,
                          "VAT numbers are invalid for following Customers." & vbCrLf & "Acme : 123", duplicate},
                         closer.Messages.Skip(2))
            Assert.Equal("811907980", copied)
            Assert.Equal(0L, TestData.Query("select count(*) from TrnECSales").Rows(0)(0))
            ' Escape drops the blank line of a new list, and then on the empty grid does nothing.
            closer.OnShown(Of frmECSalesList)(Sub(frm)
                                                  frm.rdbEnterManually.Checked = True
                                                  For Each press In {1, 2}
                                                      CallPrivate(frm.grdECSales.Controls.OfType(Of DataGridView).First(), "OnKeyDown", New KeyEventArgs(Keys.Escape))
                                                  Next
                                                  Assert.Equal(0, frm.gvECSalesList.RowCount)
                                              End Sub, "btnExit")
            manage.btnAddEC.PerformClick()
        End Using
    End Sub
End Class
