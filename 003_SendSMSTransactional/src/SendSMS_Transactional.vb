' Sends single SMS messages through an HTTPS GET to a bulk messaging gateway, with the
' credentials, sender, mobile number, text and DLT identifiers all carried in the query string.
' Every send method runs the same steps: it installs the certificate callback, builds the URL,
' calls GetResponse, maps the outcome to 2, 1 or 0, and closes the response in Finally. The four
' methods before the region share one login and the implicit route, and differ only in sender ID
' and in whether a template ID is passed. The method inside the region uses a separate login, the
' explicit route and a sender ID chosen by the caller. Apart from the process-wide certificate
' callback, nothing is kept between calls.
Imports System
Imports System.Net
Imports System.IO
Imports System.Web


''' <summary>
''' The class has no fields, and each call builds and disposes its own request, so methods can be
''' called in any order on any instance.
''' </summary>
Public Class SendSMS_Transactional

    ''' <summary>
    ''' Accepts the server certificate only when the TLS stack reported no chain, name or
    ''' availability errors. Any mismatch makes the handshake fail, GetResponse throws, and the
    ''' caller returns 0.
    ''' </summary>
    Public Shared Function ValidateRemoteCertificate(sender As Object, certificate As System.Security.Cryptography.X509Certificates.X509Certificate, chain As System.Security.Cryptography.X509Certificates.X509Chain, sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
    End Function

    ''' <summary>
    ''' Sends a message on the implicit route with the fixed SYNEVAN sender ID and the caller's
    ''' template ID. It returns 2 when the gateway accepted the message, 1 when it gave another
    ''' success reply, and 0 on any error.
    ''' </summary>
    Public Function SMSURL_SYNEVAN_TempID(MobNo, Msg, TemplateID) As Integer

        ' ServicePointManager is process-wide, so this replaces any validation callback set
        ' elsewhere for every later HTTPS request in the process. It must be in place before
        ' GetResponse opens the connection.
        System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf ValidateRemoteCertificate) ' Validate Certificate.  

        Dim baseurl, status, password As String
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        ' The gateway reads this value as the route_id query parameter. The service method in the
        ' region sends the explicit variant instead.
        Dim Rttyp As String = "DLT_SERVICE_IMPLICT"
        Try

            baseurl = "https://digimate.airtel.in:15443"
            Dim loginID = "YOUR_TRANSACTIONAL_LOGIN_ID"
            password = "YOUR_TRANSACTIONAL_PASSWORD"

            ' Each value is URL-encoded so that characters in the text cannot split the query. For
            ' example, a Msg of "Hi & bye" goes out as "Hi+%26+bye" rather than starting a new
            ' parameter. Unicode=0 is sent as a fixed value, and the campaign and DLT entity and
            ' telemarketer IDs are fixed as well; only the number, text and template vary.
            Dim url As [String] = baseurl + "/BULK_API/SendMessage?" + "loginID=" + HttpUtility.UrlEncode(loginID) + "&password=" + HttpUtility.UrlEncode(password) + "&senderid=" + HttpUtility.UrlEncode("SYNEVAN") + "&mobile=" + HttpUtility.UrlEncode(MobNo) + "&text=" + HttpUtility.UrlEncode(Msg) + "&route_id=" + HttpUtility.UrlEncode(Rttyp) + "&Unicode=" + HttpUtility.UrlEncode("0") + "&camp_name=" + HttpUtility.UrlEncode("SOLRENOR_CP_PKG") + "&DLT_TM_ID=" + HttpUtility.UrlEncode("YOUR_DLT_TM_ID") + "&DLT_CT_ID=" + HttpUtility.UrlEncode(TemplateID) + "&DLT_PE_ID=" + HttpUtility.UrlEncode("YOUR_DLT_PE_ID")

            request = HttpWebRequest.Create(url)
            ' HttpWebRequest throws a WebException for non-success HTTP codes, so 4xx and 5xx
            ' replies land in Catch as 0. The response body is never read.
            response = request.GetResponse()

            ' This compares the HTTP reason phrase exactly and is case-sensitive; it does not look
            ' at any gateway result in the body. A success reply with a phrase such as "Accepted"
            ' therefore gives 1.
            If response.StatusDescription.ToString = "OK" Then
                status = "2" 'sentd
            Else
                status = "1" 'notsent
            End If

        Catch ex As Exception
            ' Every exception ends here, including DNS, timeout, TLS and WebException failures and
            ' errors while building the URL, and the exception itself is discarded.
            status = "0" 'notsent
        Finally
            request = Nothing
            ' The response is Nothing when GetResponse threw. Closing it otherwise releases the
            ' pooled connection, which later requests to the same host need.
            If response IsNot Nothing Then response.Close()
            response = Nothing
        End Try
        ' status is a String, but the function returns Integer, so "2", "1" and "0" reach the
        ' caller as the numbers 2, 1 and 0.
        Return status
    End Function

    ''' <summary>
    ''' Same as SMSURL_SYNEVAN_TempID, but the sender ID is VALDERIX.
    ''' </summary>
    Public Function SMSURL_VALDERIX_TempID(MobNo, Msg, TemplateID) As Integer
        Dim baseurl, status, password As String
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        Dim Rttyp As String = "DLT_SERVICE_IMPLICT"
        Try
            ' Unlike the previous method, the callback is set inside Try here, so a failure at
            ' this point also maps to 0.
            System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf ValidateRemoteCertificate) ' Validate Certificate.  
            baseurl = "https://digimate.airtel.in:15443"
            Dim loginID = "YOUR_TRANSACTIONAL_LOGIN_ID"
            password = "YOUR_TRANSACTIONAL_PASSWORD"

            Dim url As [String] = baseurl + "/BULK_API/SendMessage?" + "loginID=" + HttpUtility.UrlEncode(loginID) + "&password=" + HttpUtility.UrlEncode(password) + "&senderid=" + HttpUtility.UrlEncode("VALDERIX") + "&mobile=" + HttpUtility.UrlEncode(MobNo) + "&text=" + HttpUtility.UrlEncode(Msg) + "&route_id=" + HttpUtility.UrlEncode(Rttyp) + "&Unicode=" + HttpUtility.UrlEncode("0") + "&camp_name=" + HttpUtility.UrlEncode("SOLRENOR_CP_PKG") + "&DLT_TM_ID=" + HttpUtility.UrlEncode("YOUR_DLT_TM_ID") + "&DLT_CT_ID=" + HttpUtility.UrlEncode(TemplateID) + "&DLT_PE_ID=" + HttpUtility.UrlEncode("YOUR_DLT_PE_ID")

            request = HttpWebRequest.Create(url)
            response = request.GetResponse()

            If response.StatusDescription.ToString = "OK" Then
                status = "2" 'sentd
            Else
                status = "1" 'notsent
            End If

        Catch ex As Exception
            status = "0" 'notsent
        Finally
            request = Nothing
            If response IsNot Nothing Then response.Close()
            response = Nothing
        End Try
        ' The String status is converted to Integer on return, in the same way as the first
        ' method.
        Return status
    End Function

    ''' <summary>
    ''' Same as SMSURL_SYNEVAN_TempID, but without a template ID.
    ''' </summary>
    Public Function SMSURL_SYNEVAN(MobNo, Msg) As Integer

        System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf ValidateRemoteCertificate) ' Validate Certificate.  

        Dim baseurl, status, password As String
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        Dim Rttyp As String = "DLT_SERVICE_IMPLICT"
        Try

            baseurl = "https://digimate.airtel.in:15443"
            Dim loginID = "YOUR_TRANSACTIONAL_LOGIN_ID"
            password = "YOUR_TRANSACTIONAL_PASSWORD"

            ' DLT_CT_ID is still sent, but with an empty value (DLT_CT_ID=&...), so the gateway
            ' receives the key with no template.
            Dim url As [String] = baseurl + "/BULK_API/SendMessage?" + "loginID=" + HttpUtility.UrlEncode(loginID) + "&password=" + HttpUtility.UrlEncode(password) + "&senderid=" + HttpUtility.UrlEncode("SYNEVAN") + "&mobile=" + HttpUtility.UrlEncode(MobNo) + "&text=" + HttpUtility.UrlEncode(Msg) + "&route_id=" + HttpUtility.UrlEncode(Rttyp) + "&Unicode=" + HttpUtility.UrlEncode("0") + "&camp_name=" + HttpUtility.UrlEncode("SOLRENOR_CP_PKG") + "&DLT_TM_ID=" + HttpUtility.UrlEncode("YOUR_DLT_TM_ID") + "&DLT_CT_ID=" + HttpUtility.UrlEncode("") + "&DLT_PE_ID=" + HttpUtility.UrlEncode("YOUR_DLT_PE_ID")

            request = HttpWebRequest.Create(url)
            response = request.GetResponse()

            If response.StatusDescription.ToString = "OK" Then
                status = "2" 'sentd
            Else
                status = "1" 'notsent
            End If

        Catch ex As Exception
            status = "0" 'notsent
        Finally
            request = Nothing
            If response IsNot Nothing Then response.Close()
            response = Nothing
        End Try
        Return status
    End Function

    ''' <summary>
    ''' Same as SMSURL_SYNEVAN, but the sender ID is VALDERIX.
    ''' </summary>
    Public Function SMSURL_VALDERIX(MobNo, Msg) As Integer
        Dim baseurl, status, password As String
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        Dim Rttyp As String = "DLT_SERVICE_IMPLICT"
        Try
            System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf ValidateRemoteCertificate) ' Validate Certificate.  
            baseurl = "https://digimate.airtel.in:15443"
            Dim loginID = "YOUR_TRANSACTIONAL_LOGIN_ID"
            password = "YOUR_TRANSACTIONAL_PASSWORD"

            ' This is identical to the SYNEVAN no-template URL except for the senderid value.
            Dim url As [String] = baseurl + "/BULK_API/SendMessage?" + "loginID=" + HttpUtility.UrlEncode(loginID) + "&password=" + HttpUtility.UrlEncode(password) + "&senderid=" + HttpUtility.UrlEncode("VALDERIX") + "&mobile=" + HttpUtility.UrlEncode(MobNo) + "&text=" + HttpUtility.UrlEncode(Msg) + "&route_id=" + HttpUtility.UrlEncode(Rttyp) + "&Unicode=" + HttpUtility.UrlEncode("0") + "&camp_name=" + HttpUtility.UrlEncode("SOLRENOR_CP_PKG") + "&DLT_TM_ID=" + HttpUtility.UrlEncode("YOUR_DLT_TM_ID") + "&DLT_CT_ID=" + HttpUtility.UrlEncode("") + "&DLT_PE_ID=" + HttpUtility.UrlEncode("YOUR_DLT_PE_ID")

            request = HttpWebRequest.Create(url)
            response = request.GetResponse()

            If response.StatusDescription.ToString = "OK" Then
                status = "2" 'sentd
            Else
                status = "1" 'notsent
            End If

        Catch ex As Exception
            status = "0" 'notsent
        Finally
            request = Nothing
            If response IsNot Nothing Then response.Close()
            response = Nothing
        End Try
        Return status
    End Function

#Region "API 2 DLT_SERVICE_ExpliCit"
    ''' <summary>
    ''' Uses the service login and the explicit route, and takes the sender ID from the caller
    ''' instead of fixing it. The campaign name also differs from the implicit methods.
    ''' </summary>
    Public Function SendServiceExplicitSMS_TempID(MobNo, Msg, TemplateID, SenderID) As Integer
        System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf ValidateRemoteCertificate) ' Validate Certificate.  
        Dim baseurl, status, password As String
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        ' Presetting to 0 gives status a value on every path before the Try, although each branch
        ' below assigns it again.
        status = "0"
        Dim Rttyp As String = "DLT_SERVICE_EXPLICT"
        Try
            baseurl = "https://digimate.airtel.in:15443"
            Dim loginID = "YOUR_SERVICE_LOGIN_ID"
            password = "YOUR_SERVICE_PASSWORD"
            ' SenderID is URL-encoded like the other caller values. If it is empty, the request
            ' still goes out, and any rejection appears only as a non-success HTTP reply, which
            ' returns 0.
            Dim url As [String] = baseurl + "/BULK_API/SendMessage?" + "loginID=" + HttpUtility.UrlEncode(loginID) + "&password=" + HttpUtility.UrlEncode(password) + "&senderid=" + HttpUtility.UrlEncode(SenderID) + "&mobile=" + HttpUtility.UrlEncode(MobNo) + "&text=" + HttpUtility.UrlEncode(Msg) + "&route_id=" + HttpUtility.UrlEncode(Rttyp) + "&Unicode=" + HttpUtility.UrlEncode("0") + "&camp_name=" + HttpUtility.UrlEncode("SOLRENOR_CP_PROMO_PKG") + "&DLT_TM_ID=" + HttpUtility.UrlEncode("YOUR_DLT_TM_ID") + "&DLT_CT_ID=" + HttpUtility.UrlEncode(TemplateID) + "&DLT_PE_ID=" + HttpUtility.UrlEncode("YOUR_DLT_PE_ID")
            request = HttpWebRequest.Create(url)
            response = request.GetResponse()
            If response.StatusDescription.ToString = "OK" Then
                status = "2" 'sentd
            Else
                status = "1" 'notsent
            End If
        Catch ex As Exception
            status = "0" 'notsent
        Finally
            request = Nothing
            If response IsNot Nothing Then response.Close()
            response = Nothing
        End Try
        ' Returns 2 for an "OK" reply, 1 for another success reply and 0 on any exception, the
        ' same mapping as the implicit methods.
        Return status
    End Function

#End Region
End Class
