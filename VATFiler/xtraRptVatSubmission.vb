' Declares the public class xtraRptVatSubmission with an empty body.
Imports DevExpress.XtraReports.UI
Imports System.ServiceModel

Public Class xtraRptVatSubmission

End Class
