' Builds a GovTalk delete request as a file on disk, posts it to the submission service, and saves
' the service's reply next to it. DeleteRequest calls GenereateXmlToDelete to write the envelope
' file, then reloads that file to get the text to post. It then loads the reply into the same
' document and saves it under a new name. Both methods depend on the shared _XMLPath and
' _HMRCSubmitPath values, which must be set beforehand. Errors are rethrown, and some get advice
' text added.
Imports System.IO
Imports System.Xml
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Net
Imports System.Text


Public Class clsDeleteRequest

    ''' <summary>
    ''' Returns the path of the saved response file. It has no declared type, so the caller receives
    ''' an Object.
    ''' </summary>
    Public Function DeleteRequest(ByVal strFileNamePrefix As String, ByVal strClass As String, ByVal strCorrelationID As String)
        Try
            Dim webRequest As HttpWebRequest
            Dim webResponse As HttpWebResponse
            Dim responseStream As StreamReader

            Dim DeleteFile As String = GenereateXmlToDelete(strFileNamePrefix, strClass, strCorrelationID)
            Dim strXML As String
            Dim xRequestXMLDoc As New XmlDocument
            ' Keeping whitespace lets OuterXml hold the writer's indentation, so the posted text
            ' matches the file byte for byte apart from the declaration handling.
            xRequestXMLDoc.PreserveWhitespace = True
            xRequestXMLDoc.Load(DeleteFile)
            strXML = xRequestXMLDoc.OuterXml

            'Points to HMRC Submit Service
            webRequest = DirectCast(HttpWebRequest.Create(_HMRCSubmitPath), HttpWebRequest)

            webRequest.Method = "POST"
            ' The writer must be closed before GetResponse so that the whole body is flushed to
            ' the request stream.
            Dim requestWriter As New StreamWriter(webRequest.GetRequestStream)
            requestWriter.Write(strXML)
            requestWriter.Close()

            'This line runs the web service and does the transfer
            webResponse = DirectCast(webRequest.GetResponse(), HttpWebResponse)

            'This section writes a file of the full server response
            responseStream = New StreamReader(webResponse.GetResponseStream())
            Dim strResponse As String
            ' The Finally block releases the stream and the response even when reading fails.
            Try
                strResponse = responseStream.ReadToEnd()
            Finally
                responseStream.Close()
                webResponse.Close()
            End Try
            ' LoadXml replaces the request content with the reply. A body that is not XML throws
            ' here and is handled by the outer Catch.
            xRequestXMLDoc.LoadXml(strResponse)
            ' Every "Delete" in the whole path is replaced, including in folders or the prefix.
            ' For example, "Poll Files\DeleteEC_P_ddMMyyyy.xml" becomes "Poll
            ' Files\DeleteResponseEC_P_ddMMyyyy.xml".
            DeleteFile = System.Text.RegularExpressions.Regex.Replace(DeleteFile, "Delete", "DeleteResponse")
            xRequestXMLDoc.Save(DeleteFile)
            xRequestXMLDoc = Nothing

            Return DeleteFile

        Catch ex As Exception
            ' Known failures are recognised by fragments of the message text. Only the
            ' network-path case replaces the message entirely, using a "2:" prefix.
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
    ''' The file name depends on whether the class contains "VAT" and on today's date. Repeated
    ''' calls on the same day with the same prefix therefore reuse one file, and the method returns
    ''' its path.
    ''' </summary>
    Public Function GenereateXmlToDelete(ByVal strFileNamePrefix As String, ByVal strClass As String, ByVal strCorrelationID As String)
        Dim xwEnvelop As XmlTextWriter
        Dim xDeleteFile As String
        Try
            If strClass.Contains("VAT") Then
                xDeleteFile = _XMLPath & "\EC Sales Files\Poll Files\" & "DeleteVAT_" & strFileNamePrefix & "_" & Now.Date.ToString("ddMMyyyy") & ".xml"
            Else
                xDeleteFile = _XMLPath & "\EC Sales Files\Poll Files\" & "DeleteEC_" & strFileNamePrefix & "_" & Now.Date.ToString("ddMMyyyy") & ".xml"
            End If
            Try
                ' If deleting the old file fails, the user only sees a message box. Creating the
                ' writer below may then fail and rethrow.
                If System.IO.File.Exists(xDeleteFile) Then System.IO.File.Delete(xDeleteFile)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "")
            End Try
            ' CreateDirectory does nothing if the folder exists, so it is safe to call every time.
            System.IO.Directory.CreateDirectory(_XMLPath & "\EC Sales Files\Poll Files")
            xwEnvelop = New XmlTextWriter(xDeleteFile, System.Text.Encoding.UTF8)

            With xwEnvelop
                .Formatting = Formatting.Indented
                .Indentation = 4
                .IndentChar = Microsoft.VisualBasic.ChrW(32)

                .WriteStartDocument()

                'Add Delete
                .WriteStartElement("GovTalkMessage")
                ' Writing xmlns as a plain attribute sets the default namespace on the root. Every
                ' unprefixed child element then falls in the envelope namespace once the text is
                ' parsed.
                .WriteStartAttribute("xmlns")
                .WriteValue("http://www.govtalk.gov.uk/CM/envelope")
                .WriteEndAttribute()
                .WriteStartElement("EnvelopeVersion")
                .WriteString("2.0")
                .WriteEndElement()
                'Add the Header
                .WriteStartElement("Header")
                'Add the Message Details
                .WriteStartElement("MessageDetails")
                'Add the Class
                .WriteStartElement("Class")
                .WriteString(strClass)
                .WriteEndElement()
                'Add the Qualifier
                .WriteStartElement("Qualifier")
                .WriteString("request")
                .WriteEndElement()
                'Add the Function
                .WriteStartElement("Function")
                .WriteString("delete")
                .WriteEndElement()
                'Add the CorrelationID
                .WriteStartElement("CorrelationID")
                .WriteString(strCorrelationID)
                .WriteEndElement()
                'Add the Transformation
                .WriteStartElement("Transformation")
                .WriteString("XML")
                .WriteEndElement()
                'Add the GatewayTimestamp
                .WriteStartElement("GatewayTimestamp")
                .WriteEndElement()
                'finished with Message Details
                .WriteEndElement()
                'Add the Sender Details
                .WriteStartElement("SenderDetails")
                .WriteEndElement()
                'Finished with the header
                .WriteEndElement()
                '******************************************************************
                ' Add details of what is to be deleted
                .WriteStartElement("GovTalkDetails")
                ' Keys is left empty, so the item to delete is identified only by the class and
                ' the CorrelationID.
                .WriteStartElement("Keys")
                .WriteEndElement()
                .WriteEndElement()
                '******************************************************************
                'Add an empty Body
                .WriteStartElement("Body")
                .WriteEndElement()
                '******************************************************************
                'Finished with the GovTalkMessage
                .WriteEndElement()
                '******************************************************************
                'Finished writing XML
                .WriteEndDocument()
                ' Closing flushes the writer and releases the file, which DeleteRequest then opens
                ' with Load.
                .Close()
            End With
            xwEnvelop = Nothing
            Return xDeleteFile
        Catch ex As Exception
            Throw ex
        End Try
    End Function


End Class
