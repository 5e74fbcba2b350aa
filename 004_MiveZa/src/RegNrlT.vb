' Declares the designer-maintained half of a Windows Forms form, with the controls it references
' and the state its code shares. The constructor builds the controls through InitializeComponent.
' Dispose releases the designer's component container before handing off to the base form. The
' remaining fields are control references, declared WithEvents so that Handles clauses elsewhere
' in the partial class can attach to them, plus form-level values and data objects that every
' method of the class can read and change.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.Data.SqlClient
Imports SGCContract
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RegNrlT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because it is what assigns every control field below;
    ''' until then they are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block means the base form is always disposed, even if disposing the
        ' component container throws.
        Try
            ' Components are released only on an explicit dispose, not from finalization. The
            ' container may be Nothing when the designer created no components, so it is checked
            ' first.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a WithEvents field automatically attaches any Handles-declared handlers to the new
    ''' control and detaches them from the old one.
    ''' </summary>
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GB7 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRBy As System.Windows.Forms.Label
    Friend WithEvents lblRNo As System.Windows.Forms.Label
    Friend WithEvents lblRC As System.Windows.Forms.Label
    Friend WithEvents lblRID As System.Windows.Forms.Label
    Friend WithEvents lblSID As System.Windows.Forms.Label
    Friend WithEvents lblRegBy As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents btnEMail As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmbPrefMail As System.Windows.Forms.ComboBox
    Friend WithEvents optCredit As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtRegby As System.Windows.Forms.Label
    Friend WithEvents txtInvoiceNo As System.Windows.Forms.Label
    Friend WithEvents txtRegNo As System.Windows.Forms.Label
    Friend WithEvents txtRegCentre As System.Windows.Forms.Label
    Friend WithEvents txtRegID As System.Windows.Forms.Label
    Friend WithEvents txtSID As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtEnrOrRegNo As System.Windows.Forms.TextBox
    Friend WithEvents txtTempSID As System.Windows.Forms.TextBox
    Friend WithEvents lblFeedetailsNote As System.Windows.Forms.Label
    Friend WithEvents txtFN As System.Windows.Forms.TextBox
    Friend WithEvents txtSMN As System.Windows.Forms.TextBox
    Friend WithEvents txtFMob As System.Windows.Forms.TextBox
    Friend WithEvents txtMMob As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmbCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents optQRCode As System.Windows.Forms.RadioButton
    Friend WithEvents optPaymentLink As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Both tables are created empty with each form instance and persist across calls, so rows left
    ''' by one method remain visible to later ones.
    ''' </summary>
    Dim dt As New DataTable
    Dim dt1 As New DataTable
    Dim CRP As String = ""
    ''' <summary>
    ''' These Object fields start as an empty string or 0 rather than Nothing, so reading them
    ''' before any assignment gives that default value.
    ''' </summary>
    Dim Paytmid As Object = ""
    Dim NEFTid As Object = ""
    Dim Adhaar As Object = ""
    Dim RetVal As String
    Dim wallmode As Object = ""
    Dim walid As Object = ""
    Dim PayTMWalid As Object = ""
    Dim balamt As Object = 0
    Dim CN3 As String = CN4
    ''' <summary>
    ''' Fields without an initializer start at False, Nothing or 0 according to their type.
    ''' </summary>
    Private v_changed, v_fchanged As Boolean
    Private v_schoolid, v_pcode As String
    Private v_tccode, v_tdate As String
    Private v_rstatus, v_rtype As String
    Private v_scheduleid, v_testfee As Integer
    Private v_stregno, v_testtype As String
    Private v_dob As String
    Private v_sex As Boolean
    Private t_study, t_remark As String

    ''' <summary>
    ''' The lists stay Nothing until assigned, while the autocomplete collections exist empty from
    ''' construction.
    ''' </summary>
    Private pinlst As List(Of String)
    Private MySource2 As New AutoCompleteStringCollection

    Private snlst As List(Of String)
    Private MySource3 As New AutoCompleteStringCollection

    Private filled As Boolean
    Dim namelstcnt As Object = 0
    Dim stregno As Object = ""
    Dim scheduleid As Object = ""

    Dim pdffname As String
    Private AY As String
    Private MobNos As String
    Private SentRemarks As String
    Private InsertedVia As String

    Dim AuthToken, AuthCode, Response_Status, Response_Message As String
    Dim JsonObj As String = ""
    Dim bodyMsg, OutValMsg As String
    Dim Conn As String = "Server=dbserver01.example;DataBase=exam_azure;UID=sqladmin;PWD=<password>"
    ''' <summary>
    ''' Both objects are created per form instance with no connection string or command text set, so
    ''' code must configure them before use.
    ''' </summary>
    Dim cmd As SqlCommand = New SqlCommand
    Dim sqlCon As SqlConnection = New SqlConnection
    Dim TMode As Object
    ''' <summary>
    ''' The brackets only escape the name; the type is ordinary String.
    ''' </summary>
    Private CurrentDate As [String]
End Class
