' Builds, sends and logs EC sales list submissions made through GovTalk envelopes.
' GenerateSubmitXML writes a submission file from a DataTable of sales lines, and
' SubmitECSalesDetails posts that file to _HMRCSubmitPath and saves the reply next to it.
' GeneratePollXML and PollECSalesDetials follow the same write-then-post pattern for a poll
' message that carries a caller-supplied correlation ID and is posted to _HMRCCheckPath. File
' paths pass from each generator to its sender, so a generator must run before its sender.
' InsertECActionHistory, GetTotalSale and GetActionHistory record and read the action log through
' DataAccessLayer. All of these methods rely on module-level settings such as _XMLPath, the
' endpoint paths and the SQLite provider values.
Imports System.IO
Imports System.Net
Imports System.Xml
Imports DevExpress.XtraEditors

''' <summary>
''' The class holds no fields of its own. Every method reads the shared module-level settings, so
''' one instance is interchangeable with another.
''' </summary>
Public Class clsECSaleList
    ''' <summary>
    ''' Generate XML for submitting EU sales
    ''' </summary>
    Public Function GenerateSubmitXML(ByVal strECLogin As String, ByVal strECPassword As String, ByVal strSubmmiterName As String, ByVal strPostCOde As String, ByVal StrVatRegNo As String, ByVal StrTaxMonth As String, ByVal strTaxYear As String, ByVal dtEC As DataTable, ByVal strfilename As String)
        Dim strDirectory As String = ""
        ' The writer is declared outside the outer Try so that the outer Catch can close a
        ' half-written file.
        Dim xWriter As XmlTextWriter = Nothing
        Try
            Try

                ' The output folder is created on first use. If creation fails, the inner Catch
                ' only shows the message, and strDirectory keeps its earlier value.
                If Directory.Exists(_XMLPath & "\EC Sales Files") = False Then
                    Directory.CreateDirectory(_XMLPath & "\EC Sales Files")
                End If
                strDirectory = _XMLPath & "\EC Sales Files"
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
            ' A prefix of ABC yields Submit_ABC_, then eight digits for today's day, month and
            ' year, then .XML. A second run on the same day reuses that name, and the writer
            ' overwrites the earlier file.
            strfilename = "Submit_" + strfilename + "_" + Now.Date.ToString("ddMMyyyy") + ".XML"
            strfilename = strDirectory & "\" + strfilename

            xWriter = New XmlTextWriter(strfilename, System.Text.Encoding.UTF8)

            With xWriter

                ' The indentation here reaches the server as written, because SubmitECSalesDetails
                ' loads the file with PreserveWhitespace and posts its OuterXml.
                .Formatting = Formatting.Indented
                .Indentation = 4
                .IndentChar = " "c

                .WriteStartDocument()

                ' The default namespace is written as a plain xmlns attribute, so the unprefixed
                ' envelope elements below fall into the envelope namespace in the output.
                .WriteStartElement("GovTalkMessage")
                .WriteStartAttribute("xmlns")
                .WriteValue("http://www.govtalk.gov.uk/CM/envelope")
                .WriteEndAttribute()
                ' Each WriteEndElement closes the most recently opened element. Every start below
                ' must be matched in order, or the document nests wrongly or fails on
                ' WriteEndDocument.
                .WriteStartElement("EnvelopeVersion")
                .WriteString("2.0")
                .WriteEndElement()
                'Header Element
                .WriteStartElement("Header")
                .WriteStartElement("MessageDetails")
                .WriteStartElement("Class")
                .WriteString("HMCE-ECSL-ORG-V101")
                .WriteEndElement()

                .WriteStartElement("Qualifier")
                .WriteString("request")
                .WriteEndElement()

                .WriteStartElement("Function")
                .WriteString("submit")
                .WriteEndElement()

                ' CorrelationID stays empty in a submission. GeneratePollXML fills it with the
                ' value the caller passes.
                .WriteStartElement("CorrelationID")
                .WriteEndElement()

                .WriteStartElement("Transformation")
                .WriteString("XML")
                .WriteEndElement()
                ' This closes MessageDetails, so SenderDetails becomes its sibling inside Header.
                .WriteEndElement()
                ' The login and the password are written exactly as passed, under the
                ' authentication method clear.
                .WriteStartElement("SenderDetails")
                .WriteStartElement("IDAuthentication")
                .WriteStartElement("SenderID")
                .WriteString(strECLogin)
                .WriteEndElement()
                .WriteStartElement("Authentication")
                .WriteStartElement("Method")
                .WriteString("clear")
                .WriteEndElement()
                .WriteStartElement("Value")
                .WriteString(strECPassword)
                .WriteEndElement()
                ' These four ends close Authentication, IDAuthentication, SenderDetails and the
                ' envelope Header, in that order.
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndElement()

                '-----------GovTalk Element-----------------------
                .WriteStartElement("GovTalkDetails")
                ' Three keys identify the submitter. The branch is fixed at 000, and the postcode
                ' and VAT registration number come from the arguments.
                .WriteStartElement("Keys")
                .WriteStartElement("Key")
                .WriteStartAttribute("Type")
                .WriteValue("BranchNo")
                .WriteEndAttribute()
                .WriteString("000")
                .WriteEndElement()
                .WriteStartElement("Key")
                .WriteStartAttribute("Type")
                .WriteValue("Postcode")
                .WriteEndAttribute()
                .WriteString(strPostCOde)
                .WriteEndElement()
                .WriteStartElement("Key")
                .WriteStartAttribute("Type")
                .WriteValue("VATRegNo")
                .WriteEndAttribute()
                .WriteString(StrVatRegNo)
                .WriteEndElement()
                .WriteEndElement()
                ' The channel routing values are fixed constants that are written unchanged on
                ' every submission.
                .WriteStartElement("ChannelRouting")
                .WriteStartElement("Channel")
                .WriteStartElement("URI")
                .WriteString("1619")
                .WriteEndElement()
                .WriteStartElement("Product")
                .WriteString("SDS")
                .WriteEndElement()
                .WriteStartElement("Version")
                .WriteString("2.02")
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndElement()
                'End of Header 
                '''-----------EC Sales ELement-----------------------------------------------
                .WriteStartElement("Body")
                .WriteStartElement("EuropeanSalesDeclarationRequest")
                .WriteStartAttribute("SchemaVersion")
                .WriteValue("1.0")
                .WriteEndAttribute()
                .WriteStartAttribute("xsi:schemaLocation")
                .WriteValue("http://www.govtalk.gov.uk/taxation/vat/europeansalesdeclaration/1 EuropeanSalesDeclarationRequest.xsd")
                .WriteEndAttribute()
                .WriteStartAttribute("xmlns:ccts")
                .WriteValue("urn:oasis:names:specification:ubl:schema:xsd:CoreComponentParameters-1.0")
                .WriteEndAttribute()
                .WriteStartAttribute("xmlns:VATCore")
                .WriteValue("http://www.govtalk.gov.uk/taxation/vat/core/1")
                .WriteEndAttribute()
                ' Redeclaring the default namespace on this element moves its unprefixed
                ' descendants, such as Header, Body and EuropeanSale, into the sales declaration
                ' namespace.
                .WriteStartAttribute("xmlns")
                .WriteValue("http://www.govtalk.gov.uk/taxation/vat/europeansalesdeclaration/1")
                .WriteEndAttribute()
                .WriteStartAttribute("xmlns:n1")
                .WriteValue("http://www.govtalk.gov.uk/CM/gms-xs")
                .WriteEndAttribute()
                .WriteStartAttribute("xmlns:xsi")
                .WriteValue("http://www.w3.org/2001/XMLSchema-instance")
                .WriteEndAttribute()
                .WriteStartAttribute("xmlns:UBLCurrencyCodelist")
                .WriteValue("urn:oasis:names:specification:ubl:schema:xsd:CurrencyCode-1.0")
                .WriteEndAttribute()
                .WriteStartElement("Header")
                ' VATCore elements are written with literal prefixed names. They resolve through
                ' the xmlns:VATCore declaration on the parent element.
                .WriteStartElement("VATCore:SubmittersContactName")
                .WriteValue(strSubmmiterName)
                .WriteEndElement()
                ' The currency attributes and the GBP value are constant, so every amount in the
                ' rows is declared in pounds.
                .WriteStartElement("VATCore:CurrencyCode")
                .WriteStartAttribute("codeListName")
                .WriteValue("Currency")
                .WriteEndAttribute()
                .WriteStartAttribute("codeListID")
                .WriteValue("ISO 4217 Alpha")
                .WriteEndAttribute()
                .WriteStartAttribute("codeListAgencyName")
                .WriteValue("United Nations Economic Commission for Europe")
                .WriteEndAttribute()
                .WriteStartAttribute("codeListSchemeURI")
                .WriteValue("urn:oasis:names:specification:ubl:schema:xsd:CurrencyCode-1.0")
                .WriteEndAttribute()
                .WriteStartAttribute("codeListURI")
                .WriteValue("http://www.bsi-global.com/Technical%2BInformation/Publications/_Publications/tig90x.doc")
                .WriteEndAttribute()
                .WriteStartAttribute("name")
                .WriteValue("String")
                .WriteEndAttribute()
                .WriteStartAttribute("codeListAgencyID")
                .WriteValue("6")
                .WriteEndAttribute()
                .WriteStartAttribute("codeListVersionID")
                .WriteValue("0.3")
                .WriteEndAttribute()
                .WriteStartAttribute("languageID")
                .WriteValue("en")
                .WriteEndAttribute()
                .WriteValue("GBP")
                .WriteEndElement()
                ' Month and year are written as the caller's strings, without any check on their
                ' format.
                .WriteStartElement("VATCore:TaxMonthlyPeriod")
                .WriteStartElement("VATCore:TaxMonth")
                .WriteValue(StrTaxMonth)
                .WriteEndElement()
                .WriteStartElement("VATCore:TaxMonthPeriodYear")
                .WriteValue(strTaxYear)
                .WriteEndElement()
                .WriteEndElement()
                ' This closes the declaration Header. The Body that follows holds one EuropeanSale
                ' per accepted row.
                .WriteEndElement()
                .WriteStartElement("Body")
                ' Every row must provide the columns cVatNo, cSubRef, cCountryCode,
                ' AggregateSales, iIndicator and cCustomerName. A missing column throws, and the
                ' outer Catch handles it. An empty table produces a file whose inner Body is
                ' empty.
                For i = 0 To dtEC.Rows.Count - 1 ' loop starts from here
                    ' A blank or whitespace-only VAT number, or a DBNull one, which ToString turns
                    ' into an empty string, stops the whole file rather than skipping that row.
                    If dtEC.Rows(i)("cVatNo").ToString <> "" AndAlso dtEC.Rows(i)("cVatNo").ToString.Trim <> String.Empty Then
                        .WriteStartElement("EuropeanSale")
                        .WriteStartElement("VATCore:SubmittersReference")
                        .WriteValue(dtEC.Rows(i)("cSubRef"))
                        .WriteEndElement()
                        .WriteStartElement("VATCore:CountryCode")
                        ' The country code is trimmed before writing, while the VAT number below
                        ' is written as stored, padding included.
                        .WriteValue(dtEC.Rows(i)("cCountryCode").ToString().Trim())
                        .WriteEndElement()
                        .WriteStartElement("VATCore:CustomerVATRegistrationNumber")
                        .WriteValue(dtEC.Rows(i)("cVatNo"))
                        .WriteEndElement()
                        .WriteStartElement("VATCore:TotalValueOfSupplies")
                        ' WriteValue on an object writes numeric values in XML schema form,
                        ' independent of the current culture.
                        .WriteValue(dtEC.Rows(i)("AggregateSales"))
                        .WriteEndElement()
                        .WriteStartElement("VATCore:TransactionIndicator")
                        .WriteValue(dtEC.Rows(i)("iIndicator"))

                        .WriteEndElement()
                        .WriteEndElement()
                    Else
                        ' The user is told which customer lacks a VAT number. The file written so
                        ' far stays on disk, ending mid-document, and the empty return tells
                        ' callers that no usable file exists.
                        XtraMessageBox.Show("Please enter VAT Registration Number for : " & dtEC.Rows(i)("cCustomerName") & ".", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                        .Flush()
                        .Close()
                        xWriter = Nothing
                        Return ""
                    End If
                Next  ' loop ends here
                ' These four ends close the inner Body, EuropeanSalesDeclarationRequest, the
                ' envelope Body and GovTalkMessage.
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndDocument()
                .Close()
                xWriter = Nothing
                Return strfilename
            End With
        Catch ex As Exception
            ' After the message, the function falls through and returns Nothing. Callers therefore
            ' see Nothing for an exception and an empty string for a missing VAT number.
            If xWriter IsNot Nothing Then xWriter.Close()
            MsgBox(ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' To Submit xml to server to EC sales details
    ''' </summary>
    Public Function SubmitECSalesDetails(ByVal strfilename As String) As String
        Dim strDirectory As String
        Try
            Try

                If Directory.Exists(_XMLPath & "\EC Sales Files") = False Then
                    Directory.CreateDirectory(_XMLPath & "\EC Sales Files")
                End If
                strDirectory = _XMLPath & "\EC Sales Files"
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
            Dim xmlDocument As New System.Xml.XmlDocument()
            ' Keeping whitespace means OuterXml reproduces the generated file, indentation
            ' included, instead of a compacted form.
            xmlDocument.PreserveWhitespace = True
            xmlDocument.Load(strfilename)
            ' Post the XML data to Submission URL supplied by HMRC
            Dim xmlData As String = xmlDocument.OuterXml
            ' Create the HttpWebRequest, a request object
            Dim requestObject As HttpWebRequest
            ' Create returns a WebRequest, which is narrowed implicitly to HttpWebRequest. The
            ' configured submit path must be an http or https address for this conversion to
            ' succeed.
            requestObject = HttpWebRequest.Create(_HMRCSubmitPath)
            'Method type as POST
            requestObject.Method = "POST"
            ' Write the XML text into the request object
            Dim streamWriter As New System.IO.StreamWriter(requestObject.GetRequestStream())
            ' Closing the writer also closes the request stream, and that must happen before
            ' GetResponse sends the body.
            streamWriter.Write(xmlData)
            streamWriter.Close()

            Dim responseObject As HttpWebResponse
            ' GetResponse throws a WebException for a non-success status. Its message begins with
            ' the text matched in the Catch below.
            responseObject = requestObject.GetResponse()
            Dim streamReader As New System.IO.StreamReader(responseObject.GetResponseStream())
            ' read response text into xmlReturnData
            Dim strResponseXml As String = streamReader.ReadToEnd()
            streamReader.Close()
            responseObject.Close()
            ' The reply must be well-formed XML. Otherwise LoadXml throws, and the parsing branch
            ' below handles the exception.
            xmlDocument.LoadXml(strResponseXml)

            strfilename.Replace("Submit", "Response")
            ' The literal pattern Submit is replaced everywhere in the full path. For example, EC
            ' Sales Files\Submit_ABC_x.XML becomes EC Sales Files\Response_ABC_x.XML. A prefix
            ' containing Submit would change as well.
            strfilename = System.Text.RegularExpressions.Regex.Replace(strfilename, "Submit", "Response")

            ' Save writes over any earlier response file of the same name.
            xmlDocument.Save(strfilename)
            xmlDocument = Nothing
            Return strfilename
        Catch ex As Exception
            ' Errors are classified by their message text. The added hints only appear when the
            ' framework messages are in English, and any other exception is rethrown unchanged.
            If ex.Message.Contains("network path was not found") Then
                Throw New Exception("2:Netwok Path not found.")
            ElseIf ex.Message.Contains("An error occurred while parsing") Then
                Throw New Exception(ex.Message & vbNewLine & "An error occurred while parsing entities, please check VAT Registration Number and HMRC login name and password.")
            ElseIf ex.Message.Contains("The remote server returned an error") Then
                Throw New Exception(ex.Message & vbNewLine & "Please check that you are connected to internet.")
            ElseIf ex.Message.Contains("The remote name could not be resolved: 'secure.dev.gateway.gov.uk'") Then
                Throw New Exception(ex.Message & vbNewLine & "Please check that you are connected to internet.")
            Else
                Throw ex
            End If
        End Try

    End Function
    ''' <summary>
    ''' To Generate Poll XML
    ''' </summary>
    Public Function GeneratePollXML(ByVal strFileNamePrefix As String, ByVal strCorrelationID As String)
        Try
            Dim strDirectory As String = ""
            Try
                ' Poll files go into their own subfolder beneath the EC sales folder.
                If Directory.Exists(_XMLPath & "\EC Sales Files\Poll Files") = False Then
                    Directory.CreateDirectory(_XMLPath & "\EC Sales Files\Poll Files")
                End If
                strDirectory = _XMLPath & "\EC Sales Files\Poll Files"
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try

            Dim strFile As String
            ' The name has the form poll_ followed by the prefix, the eight-digit date and a
            ' lowercase .xml extension. PollECSalesDetials later uses the lowercase poll to derive
            ' the response name.
            strFile = strDirectory & "\poll_" + strFileNamePrefix + "_" + Now.Date.ToString("ddMMyyyy") + ".xml"
            Try
                ' An existing poll file from the same day is removed first. A failed delete is
                ' only reported, and writing continues.
                If System.IO.File.Exists(strFile) Then
                    System.IO.File.Delete(strFile)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "")
            End Try
            ' Write XML Data
            Dim xWriter As New XmlTextWriter(strFile, System.Text.Encoding.UTF8)
            With xWriter
                .Formatting = Formatting.Indented
                .Indentation = 4
                .IndentChar = " "c

                .WriteStartDocument()

                .WriteStartElement("GovTalkMessage")
                .WriteStartAttribute("xmlns")
                .WriteValue("http://www.govtalk.gov.uk/CM/envelope")
                .WriteEndAttribute()
                .WriteStartElement("EnvelopeVersion")
                .WriteString("2.0")
                .WriteEndElement()
                'Header Element
                .WriteStartElement("Header")
                .WriteStartElement("MessageDetails")
                .WriteStartElement("Class")
                .WriteString("HMCE-ECSL-ORG-V101")
                .WriteEndElement()

                ' The qualifier changes to poll, while the function stays submit, matching the
                ' submission's message class.
                .WriteStartElement("Qualifier")
                .WriteString("poll")
                .WriteEndElement()

                .WriteStartElement("Function")
                .WriteString("submit")
                .WriteEndElement()

                .WriteStartElement("TransactionID")
                .WriteEndElement()

                ' The correlation ID links this poll to the earlier submission. TransactionID and
                ' GatewayTimestamp are written empty.
                .WriteStartElement("CorrelationID")
                .WriteString(strCorrelationID)
                .WriteEndElement()
                ''''''''''''''Response end point '''''''''''''''''''
                .WriteStartElement("ResponseEndPoint")
                .WriteStartAttribute("PollInterval")
                .WriteValue("10")
                .WriteEndAttribute()
                .WriteEndElement()
                .WriteStartElement("GatewayTimestamp")
                .WriteEndElement()
                .WriteEndElement()
                ' SenderDetails, Keys and Body are all written empty, so a poll carries no
                ' credentials or sales data.
                .WriteStartElement("SenderDetails")

                .WriteEndElement()
                .WriteEndElement()
                ' '--------------------GovTalk Elememnt-------------------
                .WriteStartElement("GovTalkDetails")
                .WriteStartElement("Keys")
                .WriteEndElement()
                .WriteEndElement()
                '----------------------end of Govtalk element
                .WriteStartElement("Body")
                .WriteEndElement()

                ' This closes GovTalkMessage. WriteEndDocument then finishes the document with
                ' nothing left open.
                .WriteEndElement()
                .WriteEndDocument()
                .Close()
                xWriter = Nothing
            End With
            Return strFile
        Catch ex As Exception
            ' Unlike GenerateSubmitXML, failures here reach the caller as exceptions instead of
            ' message boxes.
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' To Poll EC Sales details
    ''' </summary>
    Public Function PollECSalesDetials(ByVal strfilename As String)
        Try
            Dim xmlDocument As New System.Xml.XmlDocument()
            xmlDocument.PreserveWhitespace = True
            xmlDocument.Load(strfilename)

            ' Post the XML data to Submission URL supplied by HMRC
            Dim xmlData As String = xmlDocument.OuterXml

            ' Create the HttpWebRequest, a request object
            Dim requestObject As HttpWebRequest
            ' Polls are posted to the check path rather than the submit path. Otherwise the
            ' request and response handling mirrors SubmitECSalesDetails.
            requestObject = HttpWebRequest.Create(_HMRCCheckPath)

            requestObject.Method = "POST"

            ' Write the XML text into the request object
            Dim streamWriter As New System.IO.StreamWriter(requestObject.GetRequestStream())
            streamWriter.Write(xmlData)
            streamWriter.Close()

            Dim responseObject As HttpWebResponse
            responseObject = requestObject.GetResponse()
            Dim streamReader As New System.IO.StreamReader(responseObject.GetResponseStream())
            ' read response text into xmlReturnData
            Dim strResponseXml As String = streamReader.ReadToEnd()
            streamReader.Close()
            responseObject.Close()
            xmlDocument.LoadXml(strResponseXml)
            ' The replacement is case-sensitive, so the Poll Files folder keeps its name and only
            ' the file changes. For example, Poll Files\poll_ABC_x.xml becomes Poll
            ' Files\pollResponse_ABC_x.xml.
            strfilename = System.Text.RegularExpressions.Regex.Replace(strfilename, "poll", "pollResponse")
            Try
                ' Any earlier response file is deleted, and errors from the delete are ignored.
                ' Save would overwrite the file in any case.
                If System.IO.File.Exists(strfilename) Then
                    System.IO.File.Delete(strfilename)
                End If
            Catch ex As Exception

            End Try
            xmlDocument.Save(strfilename)
            xmlDocument.Clone()
            xmlDocument = Nothing
            Return strfilename
        Catch ex As Exception
            ' Only the remote-server error gets an added hint. Every other exception is rethrown
            ' as it is.
            If ex.Message.Contains("The remote server returned an error") Then
                Throw New Exception(ex.Message & vbNewLine & "Please check that you are connected to internet.")
            Else
                Throw ex
            End If
        End Try

    End Function
    ''' <summary>
    ''' To convert month to string form
    ''' </summary>
    Public Function getMonthInStringForm(ByVal intMonth As Integer)
        Dim strMonth As String = ""
        ' Values 1 through 12 give three-letter English month names. Any other value, including 0
        ' and 13, returns an empty string.
        Select Case intMonth
            Case 1
                strMonth = "Jan"
            Case 2
                strMonth = "Feb"
            Case 3
                strMonth = "Mar"
            Case 4
                strMonth = "Apr"
            Case 5
                strMonth = "May"
            Case 6
                strMonth = "Jun"
            Case 7
                strMonth = "Jul"
            Case 8
                strMonth = "Aug"
            Case 9
                strMonth = "Sep"
            Case 10
                strMonth = "Oct"
            Case 11
                strMonth = "Nov"
            Case 12
                strMonth = "Dec"
        End Select
        Return strMonth
    End Function


    Private Function ReadFile(ByVal sPath As String) As Byte()
        Try
            'Initialize byte array with a null value initially.
            Dim data As Byte() = Nothing

            'Use FileInfo object to get file size.
            Dim fInfo As New FileInfo(sPath)
            ' The length is read before the file is opened. A file larger than Integer.MaxValue
            ' bytes makes CInt throw an OverflowException below.
            Dim numBytes As Long = fInfo.Length

            'Open FileStream to read file
            Dim fStream As New FileStream(sPath, FileMode.Open, FileAccess.Read)

            'Use BinaryReader to read file stream into byte array.
            Dim br As New BinaryReader(fStream)

            'When you use BinaryReader, you need to supply number of bytes to read from file.
            'In this case we want to read entire file. So supplying total number of bytes.
            data = br.ReadBytes(CInt(numBytes))
            Return data
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' To insert Action History
    ''' </summary>
    Public Function InsertECActionHistory(ByVal intFKCompanyID As Integer, ByVal intFK_ECSalesID As Integer, ByVal SubmittedFileArr() As Byte, ByVal intVATScheduleID As Integer, ByVal blnIsManual As Boolean, ByVal strCorrelationID As String, ByVal strMessage As String, ByVal strStatus As String)
        Dim dTotalSale As Decimal
        Dim iTotalLines As Integer
        Try

            ' With no connection string configured, nothing is logged and the function returns
            ' Nothing instead of True.
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            ' GetTotalSale fills both totals through its ByRef arguments before they are bound to
            ' the insert.
            Call GetTotalSale(intVATScheduleID, dTotalSale, iTotalLines)
            Dim DbCmd As System.Data.Common.DbCommand
            DbCmd = DataAccessLayer.GetCommand(_sqliteProviderName)

            Dim param() As System.Data.Common.DbParameter
            ' The eleven parameters match the eleven @ placeholders one to one. They bind by name,
            ' so their order in the array does not matter.
            param = DataAccessLayer.GetParameters(11, _sqliteProviderName)
            Dim strSPName As String = String.Empty
            Dim intBlnIsManual As Integer
            If blnIsManual Then
                intBlnIsManual = 1
            Else
                intBlnIsManual = 0
            End If

            ' Apostrophes in the message become spaces before storage, so can't is stored as can
            ' t.
            strMessage = System.Text.RegularExpressions.Regex.Replace(strMessage, "'", " ")

            ' dProcessDate is set by SQLite at insert time from the machine's local clock, not
            ' from a parameter.
            strSPName = "INSERT INTO TrnECActionHistory (FK_AgentID,FK_CompanyID, FK_ECSalesID,cVatXML,cStatus,FK_VatScheduleID,bIsManual,iTotalTax,iLines,dProcessDate,cCorrelationID,cMessage) VALUES  (@FK_AgentID,@FK_CompanyID,@FK_ECSalesID,@cVatXML,@cStatus," & "  @FK_VatScheduleID,@bIsManual,@iTotalTax,@iLines," & "  DATETIME('NOW','localtime'),@cCorrelationID,@cMessage)"


            DbCmd.CommandText = strSPName
            DbCmd.Parameters.Clear()


            param(0).ParameterName = "@FK_AgentID"
            param(0).Value = _logedInAgentID
            param(1).ParameterName = "@FK_CompanyID"
            param(1).Value = intFKCompanyID
            param(2).ParameterName = "@FK_ECSalesID"
            param(2).Value = intFK_ECSalesID
            param(3).ParameterName = "@cVatXML"
            param(3).Value = SubmittedFileArr
            param(4).ParameterName = "@FK_VatScheduleID"
            param(4).Value = intVATScheduleID
            param(5).ParameterName = "@bIsManual"
            param(5).Value = intBlnIsManual
            param(6).ParameterName = "@iTotalTax"
            ' Convert.ToInt32 rounds the decimal total to the nearest integer, with halves going
            ' to the even neighbour: 1234.5 becomes 1234 and 1235.5 becomes 1236. A total beyond
            ' the Integer range throws.
            param(6).Value = Convert.ToInt32(dTotalSale)
            param(7).ParameterName = "@iLines"
            param(7).Value = iTotalLines
            param(8).ParameterName = "@cCorrelationID"
            param(8).Value = strCorrelationID
            param(9).ParameterName = "@cMessage"
            param(9).Value = strMessage
            param(10).ParameterName = "@cStatus"
            ' A Nothing status is stored as an empty string instead of NULL.
            param(10).Value = If(strStatus, String.Empty)
            DbCmd.Parameters.AddRange(param)
            ' A timeout of zero removes the time limit for providers that honour it.
            DbCmd.CommandTimeout = 0
            DbCmd.CommandType = CommandType.Text

            DbCmd.CommandText = strSPName
            DataAccessLayer.ExecuteNonQuery(DbCmd, _sqliteProviderName)

            ' DataAccessLayer reports failures through ErrorMessage rather than by throwing, so
            ' the property is checked after each call and turned into an exception.
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return True

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function GetTotalSale(ByVal intVATScheduleID As Integer, ByRef dTotalSale As Decimal, ByRef iTotalLines As Integer) As Boolean
        Dim dtVATEDetails As New DataTable
        Try
            ' With no connection string, the function returns False and both ByRef outputs keep
            ' the caller's values.
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            Dim DbCmd As System.Data.Common.DbCommand
            DbCmd = DataAccessLayer.GetCommand(_sqliteProviderName)
            Dim strSPName As String = String.Empty
            ' The schedule ID is an Integer, so the concatenated filter can only hold numeric
            ' text.
            strSPName = "select SUM(fTotalSales) from TrnECSales where FK_VatScheduleID = " & intVATScheduleID
            DbCmd.CommandText = strSPName
            DbCmd.CommandTimeout = 0
            DbCmd.CommandType = CommandType.Text
            dTotalSale = DataAccessLayer.ExecuteScalar(DbCmd, _sqliteProviderName)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            ' A fresh command is built for the count query, so nothing from the sum query carries
            ' over.
            DbCmd = DataAccessLayer.GetCommand(_sqliteProviderName)
            strSPName = "select Count(*) from TrnECSales where FK_VatScheduleID = " & intVATScheduleID
            DbCmd.CommandText = strSPName
            DbCmd.CommandTimeout = 0
            DbCmd.CommandType = CommandType.Text
            ' COUNT(*) yields zero when no rows match the schedule.
            iTotalLines = DataAccessLayer.ExecuteScalar(DbCmd, _sqliteProviderName)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetActionHistory(Optional ByVal intVatReturnID As Integer = 0) As DataTable
        Dim dtVATEDetails As New DataTable
        Try
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            Dim DbCmd As System.Data.Common.DbCommand
            DbCmd = DataAccessLayer.GetCommand(_sqliteProviderName)
            Dim strSPName As String = String.Empty
            ' LEFT JOINs keep every history row, even when the matching agent, company or schedule
            ' is missing, and leave those columns NULL. cManual turns the stored 1 or 0 into Yes
            ' or No.
            strSPName = "Select A.*,B.cAgentID,B.cAgentCompanyName,C.cCompanyName,C.cVATRegNo,D.cScheduleTitle,D.dStartDate,CASE WHEN A.bIsManual  = 1 then 'Yes' else 'No'END as cManual, D.dEndDate,D.dDueDate, A.cMessage as cMessage , A.iTotalTax as iTotalTax, A.iLines as iLines from TrnECActionHistory A " & _
                        " LEFT JOIN MstAgent B on A.FK_AgentID=B.PK_AgentID " & _
                        " LEFT JOIN MstCompany C on A.FK_CompanyID =C.PK_CompanyID " & _
                        " LEFT JOIN MstECSchedule D on A.FK_ECScheduleID =D.PK_ECSheduleID "
            DbCmd.CommandText = strSPName
            DbCmd.CommandTimeout = 0
            DbCmd.CommandType = CommandType.Text
            dtVATEDetails = DataAccessLayer.GetTable(DbCmd, _sqliteProviderName, True)

            ' An empty ErrorMessage means the returned table reflects the query. Otherwise the
            ' error text is thrown to the caller.
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return dtVATEDetails

        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
