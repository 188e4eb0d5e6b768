' Builds a GovTalk VAT declaration as an XML file, posts it to the gateway, and then polls for the
' outcome. clsHMRC writes the message from two dictionaries, computes an IRmark over the Body
' element and writes the file again with that mark inserted. It saves the file in canonical form,
' posts it, and stores the reply beside it. A separate poll message carrying a caller-supplied
' correlation ID is built and posted the same way. clsLicence sets the shared database connection
' and password in Common and DataAccessLayer, reads and writes the vf_agreement flag, and adds
' missing columns.
Imports System.Xml
Imports VATFiler.clsFilerCommon
Imports vatfileroutines
Imports winDebit
Imports System.Data.Common
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Builds, marks, posts and polls VAT declaration messages. Every file path is rooted at
''' Common._XMLPath, and the gateway URLs come from Common._HMRCSubmitPath and
''' Common._HMRCCheckPath.
''' </summary>
Public Class clsHMRC

    ''' <summary>
    ''' Writes the submission file twice. The first pass gives Body an explicit xmlns and an empty
    ''' Remove element so GenerateIRMark can cut Body out and canonicalize it. The second pass puts
    ''' the vat:IRmark element where Remove stood. Conxml then canonicalizes the final file, and the
    ''' method returns its full path. A missing dictionary key raises KeyNotFoundException, which is
    ''' rethrown.
    ''' </summary>
    Public Function GenerateSubmitXML(ByVal dictParam As Dictionary(Of String, String), ByVal dictParamDouble As Dictionary(Of String, Double), ByVal strfilename As String)
        ' Holds the text GenerateIRMark reads back from base64encoded.txt, written verbatim into
        ' vat:IRmark in the second pass.
        Dim sIRMark As String
        Try
            ' The name becomes Submit_<strfilename>_ddMMyyyy.XML using today's day, month and
            ' four-digit year. Another run with the same name on the same day overwrites the file.
            strfilename = "Submit_" & strfilename & "_" & Now.Date.ToString("ddMMyyyy") & ".XML"
            strfilename = Common._XMLPath & "\" & strfilename

            ' Creating the writer with a path creates or truncates the file, and the UTF-8
            ' encoding is declared in the XML prologue.
            Dim writer As XmlTextWriter = New XmlTextWriter(strfilename, System.Text.Encoding.UTF8)
            writer.Formatting = Formatting.Indented
            writer.Indentation = 4
            writer.IndentChar = " "
            writer.WriteStartDocument()
            writer.WriteStartElement("GovTalkMessage")
            writer.WriteStartAttribute("xmlns")
            writer.WriteValue("http://www.govtalk.gov.uk/CM/envelope")
            writer.WriteEndAttribute()
            writer.WriteStartElement("EnvelopeVersion")
            writer.WriteString("2.0")
            writer.WriteEndElement()
            writer.WriteStartElement("Header")
            writer.WriteStartElement("MessageDetails")
            writer.WriteStartElement("Class")
            writer.WriteString("HMRC-VAT-DEC")
            writer.WriteEndElement()
            writer.WriteStartElement("Qualifier")
            writer.WriteString("request")
            writer.WriteEndElement()
            writer.WriteStartElement("Function")
            writer.WriteString("submit")
            writer.WriteEndElement()
            writer.WriteStartElement("CorrelationID")
            writer.WriteEndElement()
            writer.WriteStartElement("Transformation")
            writer.WriteString("XML")
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteStartElement("SenderDetails")
            ' The sender ID and password come from dictParam keys HMRCUserName and HMRCPassword,
            ' with the authentication method set to clear.
            writer.WriteStartElement("IDAuthentication")
            writer.WriteStartElement("SenderID")
            writer.WriteString(dictParam.Item("HMRCUserName").ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Authentication")
            writer.WriteStartElement("Method")
            writer.WriteString("clear")
            writer.WriteEndElement()
            writer.WriteStartElement("Value")
            writer.WriteString(dictParam.Item("HMRCPassword").ToString)
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteStartElement("GovTalkDetails")
            writer.WriteStartElement("Keys")
            writer.WriteStartElement("Key")
            writer.WriteStartAttribute("Type")
            writer.WriteValue("VATRegNo")
            writer.WriteEndAttribute()
            writer.WriteString(dictParam.Item("VATRegNo").ToString)
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteStartElement("ChannelRouting")
            writer.WriteStartElement("Channel")
            writer.WriteStartElement("URI")
            writer.WriteString("1619")
            writer.WriteEndElement()
            writer.WriteStartElement("Product")
            writer.WriteString("SDS")
            writer.WriteEndElement()
            writer.WriteStartElement("Version")
            writer.WriteString("2.02")
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteStartElement("Body")
            writer.WriteStartAttribute("xmlns")
            writer.WriteValue("http://www.govtalk.gov.uk/CM/envelope")
            writer.WriteEndAttribute()
            writer.WriteStartElement("vat:IRenvelope")
            writer.WriteStartAttribute("xmlns:vat")
            writer.WriteValue("http://www.govtalk.gov.uk/taxation/vat/vatdeclaration/2")
            writer.WriteEndAttribute()
            writer.WriteStartElement("vat:IRheader")
            writer.WriteStartElement("vat:Keys")
            writer.WriteStartElement("vat:Key")
            writer.WriteStartAttribute("Type")
            writer.WriteValue("VATRegNo")
            writer.WriteEndAttribute()
            writer.WriteString(dictParam.Item("VATRegNo").ToString)
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteStartElement("vat:PeriodID")
            writer.WriteString(dictParam.Item("PeriodID").ToString)
            writer.WriteEndElement()
            ' Placeholder at the position of the future IRmark. GenerateIRMark deletes its
            ' serialized form "<Remove />" before canonicalizing, so the mark is computed over a
            ' body without it.
            writer.WriteStartElement("Remove")
            writer.WriteEndElement()
            writer.WriteStartElement("vat:Sender")
            writer.WriteString("Agent")
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteStartElement("vat:VATDeclarationRequest")
            writer.WriteStartElement("vat:VATDueOnOutputs")
            ' The VAT amounts use the "0.00" format, so 1234.5 becomes "1234.50". Formatting
            ' follows the current culture's decimal separator.
            writer.WriteString(dictParamDouble.Item("VATDueOnOutputs").ToString("0.00"))
            writer.WriteEndElement()
            writer.WriteStartElement("vat:VATDueOnECAcquisitions")
            writer.WriteString(dictParamDouble.Item("VATDueOnECAcquisitions").ToString("0.00"))
            writer.WriteEndElement()
            writer.WriteStartElement("vat:TotalVAT")
            writer.WriteString(dictParamDouble.Item("TotalVAT").ToString("0.00"))
            writer.WriteEndElement()
            writer.WriteStartElement("vat:VATReclaimedOnInputs")
            writer.WriteString(dictParamDouble.Item("VATReclaimedOnInputs").ToString("0.00"))
            writer.WriteEndElement()
            writer.WriteStartElement("vat:NetVAT")
            writer.WriteString(dictParamDouble.Item("NetVAT").ToString("0.00"))
            writer.WriteEndElement()
            writer.WriteStartElement("vat:NetSalesAndOutputs")
            ' The four Net* totals use plain ToString with no fixed decimals, so 1234.5 is written
            ' "1234.5" and 1234 is written "1234".
            writer.WriteString(dictParamDouble.Item("NetSalesAndOutputs").ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("vat:NetPurchasesAndInputs")
            writer.WriteString(dictParamDouble.Item("NetPurchasesAndInputs").ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("vat:NetECSupplies")
            writer.WriteString(dictParamDouble.Item("NetECSupplies").ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("vat:NetECAcquisitions")
            writer.WriteString(dictParamDouble.Item("NetECAcquisitions").ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("vat:AASBalancingPayment")
            writer.WriteString(dictParamDouble.Item("AASBalancingPayment").ToString("0.00"))
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            ' The writer must be closed before GenerateIRMark, because that call loads this same
            ' file from disk.
            writer.WriteEndDocument()
            writer.Close()
            writer = Nothing
            sIRMark = GenerateIRMark(strfilename)
            ' Rewrites the same path from scratch, which replaces the first-pass file. The content
            ' matches the first pass except for the two Body differences below.
            Dim writer1 As XmlTextWriter = New XmlTextWriter(strfilename, System.Text.Encoding.UTF8)
            writer1.Formatting = Formatting.Indented
            writer1.Indentation = 4
            writer1.IndentChar = " "
            writer1.WriteStartDocument()
            writer1.WriteStartElement("GovTalkMessage")
            writer1.WriteStartAttribute("xmlns")
            writer1.WriteValue("http://www.govtalk.gov.uk/CM/envelope")
            writer1.WriteEndAttribute()
            writer1.WriteStartElement("EnvelopeVersion")
            writer1.WriteString("2.0")
            writer1.WriteEndElement()
            writer1.WriteStartElement("Header")
            writer1.WriteStartElement("MessageDetails")
            writer1.WriteStartElement("Class")
            writer1.WriteString("HMRC-VAT-DEC")
            writer1.WriteEndElement()
            writer1.WriteStartElement("Qualifier")
            writer1.WriteString("request")
            writer1.WriteEndElement()
            writer1.WriteStartElement("Function")
            writer1.WriteString("submit")
            writer1.WriteEndElement()
            writer1.WriteStartElement("CorrelationID")
            writer1.WriteEndElement()
            writer1.WriteStartElement("Transformation")
            writer1.WriteString("XML")
            writer1.WriteEndElement()
            writer1.WriteEndElement()
            writer1.WriteStartElement("SenderDetails")
            writer1.WriteStartElement("IDAuthentication")
            writer1.WriteStartElement("SenderID")
            writer1.WriteString(dictParam.Item("HMRCUserName").ToString)
            writer1.WriteEndElement()
            writer1.WriteStartElement("Authentication")
            writer1.WriteStartElement("Method")
            writer1.WriteString("clear")
            writer1.WriteEndElement()
            writer1.WriteStartElement("Value")
            writer1.WriteString(dictParam.Item("HMRCPassword").ToString)
            writer1.WriteEndElement()
            writer1.WriteEndElement()
            writer1.WriteEndElement()
            writer1.WriteEndElement()
            writer1.WriteEndElement()
            writer1.WriteStartElement("GovTalkDetails")
            writer1.WriteStartElement("Keys")
            writer1.WriteStartElement("Key")
            writer1.WriteStartAttribute("Type")
            writer1.WriteValue("VATRegNo")
            writer1.WriteEndAttribute()
            writer1.WriteString(dictParam.Item("VATRegNo").ToString)
            writer1.WriteEndElement()
            writer1.WriteEndElement()
            writer1.WriteStartElement("ChannelRouting")
            writer1.WriteStartElement("Channel")
            writer1.WriteStartElement("URI")
            writer1.WriteString("1619")
            writer1.WriteEndElement()
            writer1.WriteStartElement("Product")
            writer1.WriteString("SDS")
            writer1.WriteEndElement()
            writer1.WriteStartElement("Version")
            writer1.WriteString("2.02")
            writer1.WriteEndElement()
            writer1.WriteEndElement()
            writer1.WriteEndElement()
            writer1.WriteEndElement()
            ' Body carries no explicit xmlns here and still falls in the envelope namespace
            ' inherited from GovTalkMessage.
            writer1.WriteStartElement("Body")
            writer1.WriteStartElement("vat:IRenvelope")
            writer1.WriteStartAttribute("xmlns:vat")
            writer1.WriteValue("http://www.govtalk.gov.uk/taxation/vat/vatdeclaration/2")
            writer1.WriteEndAttribute()
            writer1.WriteStartElement("vat:IRheader")
            writer1.WriteStartElement("vat:Keys")
            writer1.WriteStartElement("vat:Key")
            writer1.WriteStartAttribute("Type")
            writer1.WriteValue("VATRegNo")
            writer1.WriteEndAttribute()
            writer1.WriteString(dictParam.Item("VATRegNo").ToString)
            writer1.WriteEndElement()
            writer1.WriteEndElement()
            writer1.WriteStartElement("vat:PeriodID")
            writer1.WriteString(dictParam.Item("PeriodID").ToString)
            writer1.WriteEndElement()
            ' Takes the place of the Remove placeholder, between vat:PeriodID and vat:Sender, with
            ' Type="generic".
            writer1.WriteStartElement("vat:IRmark")
            writer1.WriteStartAttribute("Type")
            writer1.WriteValue("generic")
            writer1.WriteEndAttribute()
            writer1.WriteString(sIRMark)
            writer1.WriteEndElement()
            writer1.WriteStartElement("vat:Sender")
            writer1.WriteString("Agent")
            writer1.WriteEndElement()
            writer1.WriteEndElement()
            writer1.WriteStartElement("vat:VATDeclarationRequest")
            writer1.WriteStartElement("vat:VATDueOnOutputs")
            writer1.WriteString(dictParamDouble.Item("VATDueOnOutputs").ToString("0.00"))
            writer1.WriteEndElement()
            writer1.WriteStartElement("vat:VATDueOnECAcquisitions")
            writer1.WriteString(dictParamDouble.Item("VATDueOnECAcquisitions").ToString("0.00"))
            writer1.WriteEndElement()
            writer1.WriteStartElement("vat:TotalVAT")
            writer1.WriteString(dictParamDouble.Item("TotalVAT").ToString("0.00"))
            writer1.WriteEndElement()
            writer1.WriteStartElement("vat:VATReclaimedOnInputs")
            writer1.WriteString(dictParamDouble.Item("VATReclaimedOnInputs").ToString("0.00"))
            writer1.WriteEndElement()
            writer1.WriteStartElement("vat:NetVAT")
            writer1.WriteString(dictParamDouble.Item("NetVAT").ToString("0.00"))
            writer1.WriteEndElement()
            writer1.WriteStartElement("vat:NetSalesAndOutputs")
            writer1.WriteString(dictParamDouble.Item("NetSalesAndOutputs").ToString)
            writer1.WriteEndElement()
            writer1.WriteStartElement("vat:NetPurchasesAndInputs")
            writer1.WriteString(dictParamDouble.Item("NetPurchasesAndInputs").ToString)
            writer1.WriteEndElement()
            writer1.WriteStartElement("vat:NetECSupplies")
            writer1.WriteString(dictParamDouble.Item("NetECSupplies").ToString)
            writer1.WriteEndElement()
            writer1.WriteStartElement("vat:NetECAcquisitions")
            writer1.WriteString(dictParamDouble.Item("NetECAcquisitions").ToString)
            writer1.WriteEndElement()
            writer1.WriteStartElement("vat:AASBalancingPayment")
            writer1.WriteString(dictParamDouble.Item("AASBalancingPayment").ToString("0.00"))
            writer1.WriteEndElement()
            writer1.WriteEndElement()
            writer1.WriteEndElement()
            writer1.WriteEndElement()
            writer1.WriteEndElement()
            writer1.WriteEndDocument()
            writer1.Close()
            ' Overwrites the finished file with its canonical form. Its return value is not used
            ' here.
            Conxml(strfilename)
            writer = Nothing

            Return strfilename
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Loads a file, runs the XML-DSig C14N transform over the whole document, applies the same
    ''' line-ending cleanup as GenerateIRMark and saves the result over the input. It returns the
    ''' OuterXml captured before canonicalization, not the saved text.
    ''' </summary>
    Function Conxml(ByVal sfilename As String) As String
        Dim xml As New XmlDocument
        Dim xmlCan As New XmlDocument
        Dim s As New nap.Util.Base32
        Dim Cs As String
        Dim k As New Base64Url

        Try
            With xml
                .PreserveWhitespace = True
                .Load(sfilename)
                Cs = .OuterXml
            End With

            With xml
                .PreserveWhitespace = True
                ' Reparses the serialized text, so the transform receives a document built from a
                ' string with whitespace preserved.
                .LoadXml(Cs)
                Cs = .OuterXml
            End With
            Dim t As New System.Security.Cryptography.Xml.XmlDsigC14NTransform
            t.LoadInput(xml)
            Dim stream As Stream = t.GetOutput(GetType(Stream))
            ' VB array bounds are inclusive, so b has stream.Length + 1 bytes and its last byte
            ' stays zero after the read.
            Dim b(stream.Length) As Byte
            stream.Read(b, 0, stream.Length)
            Dim ascii As New ASCIIEncoding()
            ' Decodes as ASCII, so only bytes 0–127 come through as their own characters.
            Dim correctedString2 As String = ascii.GetString(b)
            ' Canonical output escapes carriage returns in text as &#xD;. Removing them and
            ' turning CRLF or a lone CR into LF leaves LF-only line endings.
            correctedString2 = correctedString2.Replace("&#xD;", "")
            correctedString2 = correctedString2.Replace(vbCrLf, vbLf)
            correctedString2 = correctedString2.Replace(vbCr, vbLf)
            ' Drops the last character, which is the zero byte from the oversized buffer. For
            ' example, a 900-byte stream gives a 901-character string trimmed back to 900.
            correctedString2 = correctedString2.Substring(0, correctedString2.Length - 1)

            With xml
                .PreserveWhitespace = True
                .LoadXml(correctedString2)
                .Save(sfilename)
            End With

            Return Cs.ToString
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Computes the IRmark text for a first-pass submission file. It removes the Remove
    ''' placeholder, extracts the Body element, canonicalizes it and cleans up line endings. It then
    ''' passes the result to Base64Url.EncodeString, which writes base64encoded.txt under
    ''' Common._XMLPath, and returns that file's content. The output file is overwritten on each
    ''' call.
    ''' </summary>
    Function GenerateIRMark(ByVal strfilename As String) As String
        Dim xml As New XmlDocument
        Dim xmlCan As New XmlDocument
        Dim s As New nap.Util.Base32
        Dim Cs As String
        Dim k As New Base64Url

        Try
            With xml
                .PreserveWhitespace = True
                .Load(strfilename)
                Cs = .OuterXml
                'remove the Remove segment
                Cs = Replace(Cs, "<Remove />", "")
                ' Mid and InStr are 1-based. The start is where the Body open tag begins, and
                ' "</Body>" is 7 characters, so InStr("</Body>") + 7 - start covers up to its
                ' closing ">". With Body at 500 and "</Body>" at 1200, the length is 707, spanning
                ' characters 500 to 1206. If the open tag text is absent, InStr returns 0 and Mid
                ' raises an error.
                Cs = Mid(Cs, InStr(Cs, "<Body xmlns=""http://www.govtalk.gov.uk/CM/envelope"">"), InStr(Cs, "</Body>") + 7 - InStr(Cs, "<Body xmlns=""http://www.govtalk.gov.uk/CM/envelope"">"))
            End With

            With xml
                .PreserveWhitespace = True
                ' Reloads the extracted Body as a document of its own, so canonicalization covers
                ' only Body and its content, with its xmlns attribute kept.
                .LoadXml(Cs)
                Cs = .OuterXml
            End With
            Dim t As New System.Security.Cryptography.Xml.XmlDsigC14NTransform
            t.LoadInput(xml)
            Dim stream As Stream = t.GetOutput(GetType(Stream))
            ' As in Conxml, the buffer is one byte longer than the stream, and that extra zero
            ' byte is what the Substring below removes.
            Dim b(stream.Length) As Byte
            stream.Read(b, 0, stream.Length)
            Dim ascii As New ASCIIEncoding()
            Dim correctedString2 As String = ascii.GetString(b)
            ' Canonical form writes carriage returns in text as &#xD;. Removing them and turning
            ' CRLF and lone CR into LF leaves LF-only line endings before the mark is encoded.
            correctedString2 = correctedString2.Replace("&#xD;", "")
            correctedString2 = correctedString2.Replace(vbCrLf, vbLf)
            correctedString2 = correctedString2.Replace(vbCr, vbLf)
            ' After trimming, the text must match byte for byte what Conxml produces for the same
            ' content, because the mark and the posted file are derived along the same path.
            correctedString2 = correctedString2.Substring(0, correctedString2.Length - 1)
            ' The encoder writes its output to a fixed file name, so concurrent calls sharing
            ' Common._XMLPath would overwrite each other's result.
            k.EncodeString(correctedString2, Common._XMLPath + "\base64encoded.txt")
            Dim sr As New StreamReader(Common._XMLPath + "\base64encoded.txt")
            Cs = sr.ReadToEnd
            sr.Close()

            Return Cs.ToString
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Returns the UTF-8 bytes of str. It is a shared member, so it needs no clsHMRC instance.
    ''' </summary>
    Public Shared Function StrToByteArray(ByVal str As String) As Byte()
        Dim encoding As New UTF8Encoding
        Return encoding.GetBytes(str)
    End Function

    ''' <summary>
    ''' Posts the submission file to Common._HMRCSubmitPath and saves the gateway reply as XML under
    ''' a name where "Submit" becomes "Response". It returns that new path. Some failures are
    ''' rewrapped with an added hint, matched on message text.
    ''' </summary>
    Public Function SubmitVATReturn(ByVal strfilename As String) As String
        Try
            Try
                ' Also creates the Other folder that GeneratePollXML writes into. Without this
                ' call first, the poll writer would fail on a missing directory. Errors while
                ' creating it are ignored.
                If Not System.IO.Directory.Exists(Common._XMLPath + "\Other") Then
                    System.IO.Directory.CreateDirectory(Common._XMLPath + "\Other")
                End If
            Catch ex As Exception

            End Try

            Dim strXmlfilecontents As String
            Dim doc As New XmlDocument
            doc.PreserveWhitespace = True
            ' Loading with whitespace preserved keeps the canonical file's text as written when
            ' OuterXml is sent.
            doc.Load(strfilename)
            strXmlfilecontents = doc.OuterXml
            Dim myHttpWebRequest As HttpWebRequest = WebRequest.Create(Common._HMRCSubmitPath)
            ' GetSetting reads a registry value with default "0". When it equals 1, the gateway
            ' URL is shown in a message box before posting.
            Dim blnDebugOn As Boolean = GetSetting("CM+", "Controls", "PMDebug", "0") = 1
            Dim sUrl As String = Common._HMRCSubmitPath
            If blnDebugOn Then
                MsgBox("HMRC Gateway: " & sUrl, MsgBoxStyle.Information, "VAT Filer")
            End If
            myHttpWebRequest = DirectCast(System.Net.WebRequest.Create(sUrl), HttpWebRequest)
            myHttpWebRequest.Method = "POST"

            ' The StreamWriter writes the XML text with its default UTF-8 encoding. Closing it
            ' finishes the request body before GetResponse sends the request.
            Dim swPostData As New StreamWriter(myHttpWebRequest.GetRequestStream)
            swPostData.Write(strXmlfilecontents)
            swPostData.Close()
            Using response As HttpWebResponse = DirectCast(myHttpWebRequest.GetResponse(), HttpWebResponse)
                Using reader As New StreamReader(response.GetResponseStream)
                    doc.PreserveWhitespace = True
                    ' The reply must be well-formed XML. Otherwise LoadXml throws a parse error,
                    ' which is handled by the "An error occurred while parsing" branch below.
                    doc.LoadXml(reader.ReadToEnd)
                End Using
            End Using
            strfilename.Replace("Submit", "Response")
            ' Regex.Replace changes every "Submit" in the path, including folder names.
            ' ...\Submit_Q1_ddMMyyyy.XML becomes ...\Response_Q1_ddMMyyyy.XML.
            strfilename = System.Text.RegularExpressions.Regex.Replace(strfilename, "Submit", "Response")
            doc.Save(strfilename)
            doc = Nothing
            Return strfilename
        Catch ex As Exception
            ' Matching is by English message substrings. A network path failure becomes a new
            ' message prefixed "2:", and the other two cases keep the original message and append
            ' a hint. Anything unmatched is rethrown unchanged.
            If ex.Message.Contains("network path was not found") Then
                Throw New Exception("2:Netwok Path not found.")
            ElseIf ex.Message.Contains("An error occurred while parsing") Then
                Throw New Exception(ex.Message & vbCrLf & "An error occurred while parsing entities, please check VAT Registration Number and HMRC login name and password.")
            ElseIf ex.Message.Contains("The remote server returned an error") Then
                Throw New Exception(ex.Message & vbCrLf & "Please check that you are connected to internet.")
            End If
            Throw ex
        End Try


    End Function

    ''' <summary>
    ''' Writes a poll message to Other\poll_&lt;strFileNamePrefix&gt;.xml under Common._XMLPath and
    ''' returns that path. Apart from Class, Qualifier "poll", Function, the caller's correlation ID
    ''' and PollInterval, every element is written empty. The Other folder must already exist.
    ''' </summary>
    Public Function GeneratePollXML(ByVal strCorrelationID As String, ByVal strFileNamePrefix As String)

        Try
            Dim strfilename As String
            strfilename = Common._XMLPath & "\Other\poll_" & strFileNamePrefix & ".xml"
            Try
                ' Deletes any earlier poll file with this prefix. A failed delete is ignored, and
                ' the writer below truncates the file anyway.
                If File.Exists(strfilename) Then
                    File.Delete(strfilename)
                End If
            Catch ex As Exception

            End Try

            Dim writer As XmlTextWriter = New XmlTextWriter(strfilename, System.Text.Encoding.UTF8)
            writer.Formatting = Formatting.Indented
            writer.Indentation = 4
            writer.IndentChar = " "
            writer.WriteStartDocument()
            writer.WriteStartElement("GovTalkMessage")
            writer.WriteStartAttribute("xmlns")
            writer.WriteValue("http://www.govtalk.gov.uk/CM/envelope")
            writer.WriteEndAttribute()
            writer.WriteStartElement("EnvelopeVersion")
            writer.WriteString("2.0")
            writer.WriteEndElement()
            writer.WriteStartElement("Header")
            writer.WriteStartElement("MessageDetails")
            writer.WriteStartElement("Class")
            writer.WriteString("HMRC-VAT-DEC")
            writer.WriteEndElement()
            writer.WriteStartElement("Qualifier")
            writer.WriteString("poll")
            writer.WriteEndElement()
            writer.WriteStartElement("Function")
            writer.WriteString("submit")
            writer.WriteEndElement()
            writer.WriteStartElement("TransactionID")
            writer.WriteEndElement()
            writer.WriteStartElement("CorrelationID")
            writer.WriteString(strCorrelationID)
            writer.WriteEndElement()
            writer.WriteStartElement("ResponseEndPoint")
            ' Writes a fixed PollInterval attribute of "10" on an otherwise empty
            ' ResponseEndPoint.
            writer.WriteStartAttribute("PollInterval")
            writer.WriteValue("10")
            writer.WriteEndAttribute()
            writer.WriteEndElement()
            writer.WriteStartElement("GatewayTimestamp")
            writer.WriteEndElement()
            writer.WriteEndElement()

            writer.WriteStartElement("SenderDetails")
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteStartElement("GovTalkDetails")
            writer.WriteStartElement("Keys")
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteStartElement("Body")
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndDocument()
            writer.Close()
            writer = Nothing
            Return strfilename
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Posts a poll file to Common._HMRCCheckPath and saves the reply next to it, replacing "poll"
    ''' with "pollResponse" in the name. It returns the new path.
    ''' </summary>
    Public Function PollVATReturn(ByVal strfilename As String)
        Try
            Dim strXmlfilecontents As String
            Dim doc As New XmlDocument

            doc.PreserveWhitespace = True
            doc.Load(strfilename)
            strXmlfilecontents = doc.OuterXml

            Dim myHttpWebRequest As HttpWebRequest = WebRequest.Create(Common._HMRCCheckPath)
            myHttpWebRequest.Method = "POST"

            Dim swPostData As New StreamWriter(myHttpWebRequest.GetRequestStream)
            swPostData.Write(strXmlfilecontents)
            swPostData.Close()
            Using response As HttpWebResponse = DirectCast(myHttpWebRequest.GetResponse(), HttpWebResponse)
                Using reader As New StreamReader(response.GetResponseStream)

                    ' PreserveWhitespace is still True from the earlier Load, because the same
                    ' XmlDocument is reused for the reply.
                    doc.LoadXml(reader.ReadToEnd)
                End Using
            End Using
            ' The replacement is case-sensitive and hits every "poll" in the path.
            ' ...\Other\poll_Q1.xml becomes ...\Other\pollResponse_Q1.xml, and the capitalised
            ' "Other" folder is unaffected.
            strfilename = System.Text.RegularExpressions.Regex.Replace(strfilename, "poll", "pollResponse")
            Try
                ' Removes an earlier response for the same prefix before saving. A failed delete
                ' is ignored.
                If File.Exists(strfilename) Then
                    File.Delete(strfilename)
                End If
            Catch ex As Exception

            End Try
            doc.Save(strfilename)
            doc.Clone()
            doc = Nothing
            Return strfilename

        Catch ex As Exception
            ' Only the remote-server error gets a connectivity hint. Every other exception is
            ' rethrown as it is.
            If ex.Message.Contains("The remote server returned an error") Then
                Throw New Exception(ex.Message & vbCrLf & "Please check that you are connected to internet.")
            End If
            Throw ex
        End Try
    End Function


End Class

''' <summary>
''' Sets up the shared database connection and password at construction, then runs simple SQL
''' against SYSTEM_INFO and other tables through DataAccessLayer with the provider chosen here.
''' </summary>
Public Class clsLicence
    ''' <summary>
    ''' Provider invariant name passed to every DataAccessLayer call except PasswordCheck.
    ''' </summary>
    Private providerName As String
    Private productNumber As Long
    Private connectionString As String

    Public Sub New(ByVal sConnectionString As String, ByVal sProviderName As String, sPath As String, lProductNumber As Long, ByVal DBName As String)

        'new changes for securing database
        Dim strPassword As String = "<DB_DEFAULT_PASSWORD>"
        DataAccessLayer.SetPassword("<DB_PASSWORD>", strPassword)
        Me.providerName = sProviderName
        Me.productNumber = lProductNumber

        ' Joins the prefix, folder and database name, then closes with ";". "Data Source=" &
        ' "D:\db\" & "vat.mdb" gives "Data Source=D:\db\vat.mdb;".
        Me.connectionString = sConnectionString & sPath & DBName & ";"

        ' Common._oledbConnectionString must be set before PasswordCheck, whose command comes from
        ' the shared data layer.
        Common._oledbConnectionString = connectionString
        ' The password that passes the check, or the fixed fallback literal, is then handed to
        ' Common.SetConnectionString.
        strPassword = PasswordCheck(connectionString, strPassword)
        Common.SetConnectionString(strPassword)
        sConnectionString = Common.connectionPath & sPath & DBName & ";"
        Common._oledbConnectionString = connectionString
        Debug.Print(Common._oledbConnectionString)
    End Sub
    ''' <summary>
    ''' Builds an OleDb command, always "System.Data.OleDb" regardless of the provider name, and
    ''' runs it through DataAccessLayer.PasswordTest. Then DataAccessLayer.isPasswordValid decides
    ''' whether the given password or the fixed fallback literal is returned. Exceptions from the
    ''' data layer are rethrown.
    ''' </summary>
    Private Function PasswordCheck(ByVal sConnection As String, sPassword As String) As String
        Dim strPassword As String = sPassword
        Dim cmd As System.Data.Common.DbCommand = DataAccessLayer.GetCommand("System.Data.OleDb")
        Dim sql As String = String.Empty
        Try
            sql = "Select * from Clientstore"
            cmd.CommandText = sql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            Dim dt As DataTable = DataAccessLayer.PasswordTest(cmd, "System.Data.OleDb")
            If DataAccessLayer.isPasswordValid(sPassword) Then
                strPassword = sPassword
            Else
                strPassword = "<DB_PASSWORD>"
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return strPassword
    End Function

    ''' <summary>
    ''' Returns vf_agreement from SYSTEM_INFO. With several rows the last row's value wins. With no
    ''' rows, or on any error including a null value that CBool cannot convert, it returns False or
    ''' the value read so far, after showing a message box instead of throwing.
    ''' </summary>
    Public Function GetAgreementValue() As Boolean
        Dim cmd As System.Data.Common.DbCommand = DataAccessLayer.GetCommand(Me.providerName)
        Dim sql As String = "SELECT vf_agreement FROM SYSTEM_INFO "
        Dim bAgreement As Boolean
        cmd.CommandText = sql
        cmd.CommandTimeout = 0
        cmd.CommandType = CommandType.Text
        Try
            Dim dt As DataTable = DataAccessLayer.GetTable(cmd, Me.providerName)
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                bAgreement = CBool(dt.Rows(i).Item("vf_agreement"))
            Next
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Database Error", MessageBoxButtons.OK)
        Finally
        End Try
        Return bAgreement
    End Function

    Public Sub SetAgreementValue(ByVal bVal As Boolean)
        Dim cmd As System.Data.Common.DbCommand = DataAccessLayer.GetCommand(Me.providerName)
        ' Boolean.ToString yields "True" or "False", giving SQL such as UPDATE SYSTEM_INFO SET
        ' vf_agreement = True. Without a WHERE clause, every row is set.
        Dim sql As String = "UPDATE SYSTEM_INFO SET vf_agreement = " & bVal.ToString
        cmd.CommandText = sql
        cmd.CommandTimeout = 0
        cmd.CommandType = CommandType.Text
        Try
            DataAccessLayer.ExecuteNonQuery(cmd, Me.providerName)
            ' The data layer reports failures through ErrorMessage. Raising it here routes them to
            ' the same message box, so callers never see an exception.
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Database Error", MessageBoxButtons.OK)
        End Try
    End Sub
    ''' <summary>
    ''' Treats the column as present only when selecting it succeeds and the table has at least one
    ''' row. An empty table returns False even if the column exists, and any query error, such as a
    ''' missing column, also returns False.
    ''' </summary>
    Private Function CheckFieldExists(ByVal sFieldName As String, ByVal sTableName As String) As Boolean
        Dim cmd As System.Data.Common.DbCommand = DataAccessLayer.GetCommand(Me.providerName)
        Dim sql As String = "SELECT " & sFieldName & " FROM " & sTableName
        cmd.CommandText = sql
        cmd.CommandTimeout = 0
        cmd.CommandType = CommandType.Text
        Try
            Dim dt As DataTable = DataAccessLayer.GetTable(cmd, Me.providerName)
            If dt.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Adds a column when CheckFieldExists says it is absent. Type 1 maps to YESNO and any other
    ''' value to TEXT(50). "vf_agreement", "SYSTEM_INFO", 1 gives ALTER TABLE SYSTEM_INFO ADD
    ''' vf_agreement YESNO. Errors from the ALTER, such as an existing column on an empty table, are
    ''' discarded without notice.
    ''' </summary>
    Public Sub AddDBField(ByVal sFieldName As String, ByVal sTableName As String, ByVal iFieldType As Integer)
        Dim cmd As System.Data.Common.DbCommand = DataAccessLayer.GetCommand(Me.providerName)
        Dim sql As New Text.StringBuilder

        If Not CheckFieldExists(sFieldName, sTableName) Then
            sql.Append("ALTER TABLE " & sTableName & " ")
            sql.Append("ADD " & sFieldName & " ")
            Select Case iFieldType
                Case 1
                    sql.Append("YESNO ")
                Case Else
                    sql.Append("TEXT(50) ")
            End Select
            Dim sSQL As String = sql.ToString
            cmd.CommandText = sSQL
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = 0

            Try
                DataAccessLayer.ExecuteNonQuery(cmd, Me.providerName)
                If DataAccessLayer.ErrorMessage <> String.Empty Then
                    Throw New Exception(DataAccessLayer.ErrorMessage)
                End If
            Catch ex As Exception

            End Try

        End If

    End Sub
End Class
