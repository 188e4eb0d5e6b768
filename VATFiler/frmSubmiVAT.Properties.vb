Partial Public Class frmSubmiVAT
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Passes straight through to _intVatScheduleID with no validation, so zero or negative values
    ''' are stored as given.
    ''' </summary>
    Property VATScheduleID() As Integer
        Get
            Return _intVatScheduleID
        End Get
        Set(ByVal value As Integer)
            _intVatScheduleID = value
        End Set
    End Property

    ''' <summary>
    ''' Stores and returns _blnIsNew unchanged, with no other action in the accessor.
    ''' </summary>
    Property IsNew() As Boolean
        Get
            Return _blnIsNew
        End Get
        Set(ByVal value As Boolean)
            _blnIsNew = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes _blnIsLinkedToSageCompany directly, with no side effects.
    ''' </summary>
    Property IsLinkedToSageCompany() As Boolean
        Get
            Return _blnIsLinkedToSageCompany
        End Get
        Set(ByVal value As Boolean)
            _blnIsLinkedToSageCompany = value
        End Set
    End Property

#Region "Properties"
    ''' <summary>
    ''' Wraps _VATCompanyId with no range check, keeping the value exactly as assigned.
    ''' </summary>
    Property VATCompanyID() As Integer
        Get
            Return _VATCompanyId
        End Get
        Set(ByVal value As Integer)
            _VATCompanyId = value
        End Set
    End Property

    ''' <summary>
    ''' Only stores _blnOpenReadOnly; setting it does not itself change any control.
    ''' </summary>
    Property OpenReadOnly() As Boolean
        Get
            Return _blnOpenReadOnly
        End Get
        Set(ByVal value As Boolean)
            _blnOpenReadOnly = value
        End Set
    End Property

#End Region

    Private Sub frmSubmiVAT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave

    End Sub


End Class
