' Loads a product's registration status from the RegDetails table and exposes it through read-only
' properties. The constructor builds the connection string and also stores it in
' _oledbConnectionString. GetRegistrationDetails must then be called to fill the fields, which
' until then keep their type defaults of False and 0.
Imports System.Security.Cryptography
Imports System.IO
Imports System.Xml.Serialization

Public Class clsRegistration
    Private level As Long, active As Boolean, submissions As Long, expired As Boolean, registered As Boolean
    Private number As Long
    Private connectionString As String, providerName As String, productNumber As Long, path As String, databaseName As String


    Public ReadOnly Property GetNumber As Long
        Get
            Return number
        End Get
    End Property

    Public ReadOnly Property IsRegistered As Boolean
        Get
            Return registered
        End Get
    End Property

    Public ReadOnly Property IsActive As Boolean
        Get
            Return active
        End Get
    End Property


    ''' <summary>
    ''' Reports a Boolean rather than the level itself: a stored Level of 0 gives False, and any
    ''' other value, such as 2, gives True.
    ''' </summary>
    Public ReadOnly Property GetLevel As Boolean
        Get
            Return level <> 0
        End Get
    End Property

    Public ReadOnly Property GetSubmissions As Long
        Get
            Return submissions
        End Get
    End Property

    Public ReadOnly Property IsExpired As Boolean
        Get
            Return expired
        End Get
    End Property

    ''' <summary>
    ''' An empty connection string only clears active and leaves the other fields as they were. A
    ''' missing result table or no active row for the product marks it unregistered, inactive and
    ''' expired with zero submissions.
    ''' </summary>
    Public Sub GetRegistrationDetails()
        Dim dsRegDetails As New DataSet
        Dim sCommandText As String = String.Empty
        Try
            If connectionString = Nothing Or connectionString = String.Empty Then
                active = False
            Else
                Dim dbCommand As System.Data.Common.DbCommand = GetCommand(providerName)

                sCommandText = "select * from RegDetails where Active = true and Product=" & productNumber.ToString
                dbCommand.CommandText = sCommandText
                dbCommand.CommandTimeout = 0
                dbCommand.CommandType = CommandType.Text

                dsRegDetails = DataAccessLayer.GetDataSet(dbCommand, providerName)

                If dsRegDetails.Tables.Count = 0 Then
                    registered = False
                    active = False
                    submissions = 0
                    expired = True
                    Exit Sub
                End If

                If dsRegDetails.Tables(0).Rows.Count = 0 Then
                    registered = False
                    active = False
                    submissions = 0
                    expired = True
                    Exit Sub
                End If
                ' Each row's Active, Submitting and Number overwrite the fields in turn. The loop
                ' stops at the first row whose ExpDate lies after the current time, keeping that
                ' row's values; otherwise it ends holding the last row's.
                For i As Long = 0 To dsRegDetails.Tables(0).Rows.Count - 1

                    active = dsRegDetails.Tables(0).Rows(i)("Active")
                    submissions = dsRegDetails.Tables(0).Rows(i)("Submitting")
                    number = dsRegDetails.Tables(0).Rows(i)("Number")
                    level = dsRegDetails.Tables(0).Rows(0)("Level")


                    If Date.Now < dsRegDetails.Tables(0).Rows(i)("ExpDate") Then
                        expired = False
                        Exit For
                    End If
                Next


                If Not ErrorMessage = String.Empty Then
                    Throw New Exception(ErrorMessage)
                End If

                expired = True
            End If
        Catch selException As Exception
            Throw selException
        End Try

    End Sub


    ''' <summary>
    ''' The connection string is sConnectionString, sPath and DBName joined with no separators plus
    ''' a trailing semicolon, so the first argument must end where the path begins and the path must
    ''' end with its folder separator.
    ''' </summary>
    Public Sub New(ByVal sConnectionString As String, ByVal sProviderName As String, ByVal sPath As String, ByVal lProductNumber As Long, ByVal DBName As String)
        providerName = sProviderName
        productNumber = lProductNumber
        connectionString = sConnectionString & sPath & DBName & ";"
        _oledbConnectionString = connectionString
        ' Debug.Print is compiled in only when DEBUG is defined, so release builds do not write
        ' the string.
        Debug.Print(_oledbConnectionString)

    End Sub

End Class
