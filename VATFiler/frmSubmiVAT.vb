' Holds the designer-managed half of a DevExpress form: it declares the form's controls and its
' per-instance state, releases the component container on disposal, and builds the controls in the
' constructor. The controls fall into groups: two radio buttons, ten VAT figure text boxes with
' their labels, and company and schedule fields. Two parallel sets of eight lookup editors sit in
' the gcEvolutionAccounts and gcPastel group controls, one set with the _Evolution suffix and one
' with _Partner. The private fields at the end carry working data and flags between the form's
' handlers.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSubmiVAT
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose, not from a finalizer, and only if
        ' one was created, since components stays Nothing when no designer component needed it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths so the form itself and its child controls are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these fields with Handles clauses. Assigning a new control
    ''' to a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents rdbManaul As System.Windows.Forms.RadioButton
    Friend WithEvents rdbImport As System.Windows.Forms.RadioButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnSubmit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' These ten text boxes share the "txt" prefix. The label controls below are numbered, and
    ''' nothing in this file ties a label to a particular box.
    ''' </summary>
    Friend WithEvents txtAASBalancePayment As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNetECAquisition As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNetECSupply As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNetPurchaseInput As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNetSalesOutPut As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNetVAT As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTOtalVatReclaimed As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTotalVAT As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtVATDueEC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtVATDueOutput As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtCompanyName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSchedule As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dtScheduleEndDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtScheduleStartDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtScheduleDueDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents gcEvolutionAccounts As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' The eight lookups in this group have the same name stems as the eight _Partner lookups in
    ''' gcPastel, so a change to one set usually needs a matching change in the other.
    ''' </summary>
    Friend WithEvents lookupASSBalace_Evolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupNetECAcq_Evolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupNetEC_Evolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupNetPurchase_Evolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupNetSale_Evolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupReclaimed_Evolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupVATDueEC_Evolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupVATDue_Evolution As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents gcPastel As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lookupASSBalace_Partner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupNetECAcq_Partner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupNetEC_Partner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupNetPurchase_Partner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupNetSale_Partner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupReclaimed_Partner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupVATDueEC_Partner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookupVATDue_Partner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSageCompany As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblMessage As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblVatReturn As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' The three tables start as Nothing, so code that reads them must not run before they are
    ''' assigned.
    ''' </summary>
    Dim dTableVat As DataTable = Nothing
    Dim dTableVATDetails As DataTable = Nothing
    Dim dtMappingDetails As DataTable = Nothing
    ''' <summary>
    ''' One clsSubmitVatReturn instance is created with each form and lives as long as the form.
    ''' </summary>
    Dim objVAT As New clsSubmitVatReturn
    ''' <summary>
    ''' Both flags start False, since Boolean fields default to False.
    ''' </summary>
    Dim blnKeyPressed, blnFormLoad As Boolean
    ''' <summary>
    ''' This starts at 0 until code assigns it.
    ''' </summary>
    Dim intPK_VATReturnID As Integer

    ''' <summary>
    ''' These fields also start at 0 or False until assigned.
    ''' </summary>
    Dim _intVatScheduleID As Integer
    Dim _blnIsNew, _blnIsLinkedToSageCompany As Boolean
    Dim _VATCompanyId As Integer
    Dim _blnOpenReadOnly As Boolean

    ''' <summary>
    ''' The controls declared above exist only after InitializeComponent returns, so any code added
    ''' to this constructor that touches them must come after the call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
