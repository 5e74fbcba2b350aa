' Module global1: values shared by the registration, enrolment and fee screens, the report logon,
' and the look-ups, checks and panel clearing that those screens call.
Partial Module global1
    Public SPLR As String
    Public current_AA, current_centre, current_program As String
    ' The report logon of DepositSlip and FeeRefund (with IP): DBClass.Sovereign's db/usr/sec and db1/usr1/sec1.
    Public DB As String = DBClass.Sovereign.db
    Public USER As String = DBClass.Sovereign.usr
    Public PASS As String = DBClass.Sovereign.sec
    Public DB1 As String = DBClass.Sovereign.db1
    Public USER1 As String = DBClass.Sovereign.usr1
    Public PASS1 As String = DBClass.Sovereign.sec1
    Public EMailJ, MobileNo, SchName, htreldate, FGS_SchoolCode As String
    Public PayLinkStatus, MailingSt, OrderId_Or_PaymentConfirmationNo, enr_STATUS As String
    Public neft_payment_found, Online_payment_found, REPORTNUMBER As Integer
    Public schol_head, schol_per, schol_type, SiblingENo As String
    Public ScholarshipCnt, SiblingCnt, BetiCnt, BetiMoreScholarshipCnt, MoreScholarshipCnt As Integer
    Public tr, pc As TextBox
    Public dg As DataGridView

    ' The R, RA and RSA procedures live in one database: SR_P4_QRCode is called through both
    ' enrcheckRA and enrcheckRSA. RA and RSA are enrcheckR and enrcheckSA under other names.
    Function enrcheckRA(ByVal spname As Object, ByRef param() As Object) As DataTable
        Return enrcheckR(spname, param)
    End Function

    Function enrcheckRSA(ByVal spname As Object, ByRef param() As Object) As DataTable
        Return enrcheckSA(spname, param)
    End Function

    ''' <summary>
    ''' Parameterless form on the CN1 database: enrcheckT under another name.
    ''' </summary>
    Function enrcheck1(ByVal spname) As DataTable
        Return enrcheckT(spname)
    End Function

    ''' <summary>
    ''' The academic year, as sovereign.finday gives it.
    ''' </summary>
    Function findfy() As String
        Return sovereign.finday()
    End Function

    Function IsValidEmail1(ByVal strIn As String) As Boolean
        Return LinkPay.IsValidEmail1(strIn)
    End Function

    ''' <summary>
    ''' True when the name holds only letters and spaces.
    ''' </summary>
    Function IsValidalphabet(ByVal strIn As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(strIn, "^[A-Za-z ]+$")
    End Function

    ' The four panels of Eform1's two split containers, which the screens dock their forms into.
    Sub clearpanel11()
        Eform1.SplitContainer1.Panel1.Controls.Clear()
    End Sub

    Sub clearpanel12()
        Eform1.SplitContainer1.Panel2.Controls.Clear()
    End Sub

    Sub clearpanel21()
        Eform1.SplitContainer2.Panel1.Controls.Clear()
    End Sub

    Sub clearpanel22()
        Eform1.SplitContainer2.Panel2.Controls.Clear()
    End Sub
End Module
