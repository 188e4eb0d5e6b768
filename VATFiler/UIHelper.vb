Namespace OnlineVATReturn.BIZ

    ''' <summary>
    ''' Holds the one instance of each screen that the main window shows in its panel. A member
    ''' creates its form when the stored one is Nothing; a screen sets its member to Nothing when it
    ''' closes, and logout clears them all.
    ''' </summary>
    Public Class UIHelper

        ''' <summary>
        ''' T is the screen type and form is the shared backing field passed ByRef, so the New T
        ''' assigned here is written into that field itself, and every later read returns the same
        ''' instance. The As New constraint means each screen type needs a public parameterless
        ''' constructor for its property to compile.
        ''' </summary>
        Private Shared Function Stored(Of T As New)(ByRef form As T) As T
            ' Only a Nothing field leads to creation. A form that was closed or disposed but whose
            ' field was never reset is handed back unchanged, so closing code must assign Nothing
            ' through the setter.
            If form Is Nothing Then form = New T
            ' The returned reference and the stored field are the same object, so any change a
            ' caller makes to the form is seen by every later caller.
            Return form
        End Function

        ''' <summary>
        ''' Being Shared, one value serves the whole process. It starts as Nothing, so the first
        ''' read of ManageCompany builds the form.
        ''' </summary>
        Private Shared _ManageCompany As Global.VATFiler.frmManageCompany
        ''' <summary>
        ''' Reading this property always yields a form, and creates one on the first read, so it
        ''' cannot tell a caller whether the screen already exists; only the private field holds
        ''' that.
        ''' </summary>
        Public Shared Property ManageCompany() As Global.VATFiler.frmManageCompany
            Get
                ' The field is passed rather than the property. Stored can then assign it
                ' directly, where a property passed ByRef would be copied back through the setter.
                Return Stored(_ManageCompany)
            End Get
            Set(ByVal value As Global.VATFiler.frmManageCompany)
                ' Assigning Nothing makes the next read build a new form. Assigning another form
                ' replaces the stored one without closing or disposing the previous instance.
                _ManageCompany = value
            End Set
        End Property

        Private Shared _ManagePartnerCompany As Global.VATFiler.frmManagePartnerCompany
        Public Shared Property ManagePartnerCompany() As Global.VATFiler.frmManagePartnerCompany
            Get
                Return Stored(_ManagePartnerCompany)
            End Get
            Set(ByVal value As Global.VATFiler.frmManagePartnerCompany)
                _ManagePartnerCompany = value
            End Set
        End Property

        Private Shared _ManageEvolutionCompany As Global.VATFiler.frmManageEvolutionCompany
        Public Shared Property ManageEvolutionCompany() As Global.VATFiler.frmManageEvolutionCompany
            Get
                Return Stored(_ManageEvolutionCompany)
            End Get
            Set(ByVal value As Global.VATFiler.frmManageEvolutionCompany)
                _ManageEvolutionCompany = value
            End Set
        End Property

        Private Shared _ManageAgents As Global.VATFiler.frmManageAgents
        Public Shared Property ManageAgents() As Global.VATFiler.frmManageAgents
            Get
                Return Stored(_ManageAgents)
            End Get
            Set(ByVal value As Global.VATFiler.frmManageAgents)
                _ManageAgents = value
            End Set
        End Property

        Private Shared _ManageLinkCompany As Global.VATFiler.frmManageLinkCompany
        Public Shared Property ManageLinkCompany() As Global.VATFiler.frmManageLinkCompany
            Get
                Return Stored(_ManageLinkCompany)
            End Get
            Set(ByVal value As Global.VATFiler.frmManageLinkCompany)
                _ManageLinkCompany = value
            End Set
        End Property

        Private Shared _AssignAgentsToCompany As Global.VATFiler.frmManageAgentsToComapany
        Public Shared Property AssignAgentsToCompany() As Global.VATFiler.frmManageAgentsToComapany
            Get
                Return Stored(_AssignAgentsToCompany)
            End Get
            Set(ByVal value As Global.VATFiler.frmManageAgentsToComapany)
                _AssignAgentsToCompany = value
            End Set
        End Property

        Private Shared _ManageVATSchedule As Global.VATFiler.frmManageVATSchedule
        Public Shared Property ManageVATSchedule() As Global.VATFiler.frmManageVATSchedule
            Get
                Return Stored(_ManageVATSchedule)
            End Get
            Set(ByVal value As Global.VATFiler.frmManageVATSchedule)
                _ManageVATSchedule = value
            End Set
        End Property

        Private Shared _ManageSubmitVATReturn As Global.VATFiler.frmManageSubmitVATReturn
        Public Shared Property ManageSubmitVATReturn() As Global.VATFiler.frmManageSubmitVATReturn
            Get
                Return Stored(_ManageSubmitVATReturn)
            End Get
            Set(ByVal value As Global.VATFiler.frmManageSubmitVATReturn)
                _ManageSubmitVATReturn = value
            End Set
        End Property

        Private Shared _ManageFileReturnWithHMRCGateway As Global.VATFiler.frmFileVATReturnsWithHMRCGateway
        Public Shared Property ManageFileReturnWithHMRCGateway() As Global.VATFiler.frmFileVATReturnsWithHMRCGateway
            Get
                Return Stored(_ManageFileReturnWithHMRCGateway)
            End Get
            Set(ByVal value As Global.VATFiler.frmFileVATReturnsWithHMRCGateway)
                _ManageFileReturnWithHMRCGateway = value
            End Set
        End Property

        Private Shared _VATSubmissionReport As Global.VATFiler.rptSubmitedVat
        Public Shared Property VATSubmissionReport() As Global.VATFiler.rptSubmitedVat
            Get
                Return Stored(_VATSubmissionReport)
            End Get
            Set(ByVal value As Global.VATFiler.rptSubmitedVat)
                _VATSubmissionReport = value
            End Set
        End Property

        Private Shared _VATOverdueReport As Global.VATFiler.rptVATOverDue
        Public Shared Property VATOverdueReport() As Global.VATFiler.rptVATOverDue
            Get
                Return Stored(_VATOverdueReport)
            End Get
            Set(ByVal value As Global.VATFiler.rptVATOverDue)
                _VATOverdueReport = value
            End Set
        End Property

        Private Shared _AssignAgentScreen As Global.VATFiler.frmAssignAgentScreen
        Public Shared Property AssignAgentScreen() As Global.VATFiler.frmAssignAgentScreen
            Get
                Return Stored(_AssignAgentScreen)
            End Get
            Set(ByVal value As Global.VATFiler.frmAssignAgentScreen)
                _AssignAgentScreen = value
            End Set
        End Property

        ''' <summary>
        ''' ManageECSalesSchedule stores frmManageECSalesList, while ManageECSchedule below stores
        ''' frmManageECSchedule. These are different types with separate fields, so setting one to
        ''' Nothing leaves the other cached.
        ''' </summary>
        Private Shared _ManageECSalesSchedule As Global.VATFiler.frmManageECSalesList
        Public Shared Property ManageECSalesSchedule() As Global.VATFiler.frmManageECSalesList
            Get
                Return Stored(_ManageECSalesSchedule)
            End Get
            Set(ByVal value As Global.VATFiler.frmManageECSalesList)
                _ManageECSalesSchedule = value
            End Set
        End Property

        Private Shared _SubmitECSale As Global.VATFiler.frmSubmitECSalesListWithHMRCGateway
        Public Shared Property SubmitECSale() As Global.VATFiler.frmSubmitECSalesListWithHMRCGateway
            Get
                Return Stored(_SubmitECSale)
            End Get
            Set(ByVal value As Global.VATFiler.frmSubmitECSalesListWithHMRCGateway)
                _SubmitECSale = value
            End Set
        End Property

        Private Shared _ECSalesListReport As Global.VATFiler.rptSubmittedECSalesList
        Public Shared Property ECSalesListReport() As Global.VATFiler.rptSubmittedECSalesList
            Get
                Return Stored(_ECSalesListReport)
            End Get
            Set(ByVal value As Global.VATFiler.rptSubmittedECSalesList)
                _ECSalesListReport = value
            End Set
        End Property

        Private Shared _ManageECSchedule As Global.VATFiler.frmManageECSchedule
        Public Shared Property ManageECSchedule() As Global.VATFiler.frmManageECSchedule
            Get
                Return Stored(_ManageECSchedule)
            End Get
            Set(ByVal value As Global.VATFiler.frmManageECSchedule)
                _ManageECSchedule = value
            End Set
        End Property

        ''' <summary>
        ''' This property has the same name as its type, so inside UIHelper the bare name
        ''' frmMainOnlineVAT means the property, which is why each type in this class is written
        ''' with Global.VATFiler.
        ''' </summary>
        Private Shared _frmMainOnlineVAT As Global.VATFiler.frmMainOnlineVAT
        Public Shared Property frmMainOnlineVAT() As Global.VATFiler.frmMainOnlineVAT
            Get
                ' The main window is cached like the screens it hosts. If this member is set to
                ' Nothing, the next read constructs a second main window instead of returning the
                ' one already created.
                Return Stored(_frmMainOnlineVAT)
            End Get
            Set(ByVal value As Global.VATFiler.frmMainOnlineVAT)
                ' Assigning here neither shows nor closes any window. It only changes which
                ' instance later reads return.
                _frmMainOnlineVAT = value
            End Set
        End Property

    End Class

End Namespace
