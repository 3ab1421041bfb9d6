' Searches online payment records by date range, patient number, transaction ID, status and
' payment gateway, and shows the matches in a repeater. On the first request the page fills the
' gateway list, sets the dates to yesterday through today and runs the search at once. The search
' button reruns it, and the clear button resets every filter first. GetData turns the filter
' controls into the arguments for GetPaymentDetails, adds a Photo column and binds the result. On
' any error it binds an empty table and shows an alert.
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Data
Imports System.Data.SqlClient
Imports System.Globalization
Imports System

Public Class OnlinePaymentSearch
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents ScriptManager1 As System.Web.UI.ScriptManager
    Protected WithEvents divLoadMessage As System.Web.UI.UpdateProgress
    Protected WithEvents txtfrom As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtto As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtTransID As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtPatientNo As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents cmbStatus As System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents ddlPayGateway As System.Web.UI.WebControls.DropDownList
    Protected WithEvents butsearch As System.Web.UI.WebControls.Button
    Protected WithEvents btnClear As System.Web.UI.WebControls.Button
    Protected WithEvents BtLoad As System.Web.UI.WebControls.Button
    Protected WithEvents hiddenipno As System.Web.UI.WebControls.HiddenField
    Protected WithEvents rptpat As System.Web.UI.WebControls.Repeater
    Protected WithEvents UpdatePanel1 As System.Web.UI.UpdatePanel
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Holds the latest search result and is replaced on each GetData call.
    ''' </summary>
    Dim _dt As New DataTable
    Dim _genFun As New GenFunction
    Dim mhcode As String = ""
    Dim searchname As String = ""
    Dim frmval As String = ""
    Dim toval As String = ""
    Dim filter As String = ""

    Protected Sub butsearch_Click(sender As Object, e As EventArgs) Handles butsearch.Click
        GetData()
    End Sub
    Protected Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' Clear sets both dates to today. The first load starts one day earlier, at yesterday.
        txtfrom.Text = Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        txtto.Text = Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        txtTransID.Value = String.Empty
        txtPatientNo.Value = String.Empty
        ' These values match the "All" choices: "A" maps to Status "All" in GetData, and "0" is
        ' the entry inserted at the top of the gateway list.
        cmbStatus.Value = "A"
        ddlPayGateway.SelectedValue = "0"
        GetData()
    End Sub
#Region " Page Events "
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The session check runs before any control or data work, on postbacks as well as on the
        ' first request.
        _genFun.CheckSession()
        _genFun.RunScript(Me, "setPageNation();", False)
        _genFun.RunScript(Me, "dateload();", False)
        Dim DalPortalLogin As New PortalUserBLL


        If Not IsPostBack Then
            txtfrom.Text = Date.Today.AddDays(-1).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
            txtto.Text = Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

            Dim dt As DataTable
            dt = DalPortalLogin.GetSavedGateways(Session("HOCODE"), "", "P")

            Dim view As DataView = New DataView(dt)
            ' Passing True to ToTable keeps only distinct PG_SLNO and name pairs, so a gateway
            ' that appears in several rows is listed once.
            Dim dtnew As DataTable = view.ToTable(True, "PG_SLNO", "PGC_PAYGATEWAYNAME")
            Dim dtMergeRow As DataRow = dtnew.NewRow()
            dtMergeRow("PG_SLNO") = "0"
            dtMergeRow("PGC_PAYGATEWAYNAME") = "All"
            ' The "All" row goes in at index 0, so it is the default selection after DataBind.
            dtnew.Rows.InsertAt(dtMergeRow, 0)
            If Not dtnew Is Nothing AndAlso dtnew.Rows.Count > 0 Then
                ddlPayGateway.DataTextField = "PGC_PAYGATEWAYNAME"
                ddlPayGateway.DataValueField = "PG_SLNO"
                ddlPayGateway.DataSource = dtnew
                ddlPayGateway.DataBind()
            End If
            GetData()
        End If

    End Sub
#End Region
    Sub GetData()
        Dim _OnlinePaymentBLL As New OnlinePaymentBLL
        Dim HospitalSetObj As New HospitalSettingsDto
        Dim patinfoBll As New PatientBLL
        Dim mypat As String = ""
        Dim frmdate As Date
        Dim todate As Date
        Dim fdt As String = ""
        Dim tdt As String = ""
        Dim newcol As DataColumn
        Dim Status As String = ""
        Dim gatewayID As String = ""
        Dim TransID As String = ""

        Try

            ' If either box is empty, both are overwritten with yesterday and today. For example,
            ' a from date with no to date still searches only yesterday through today.
            If txtfrom.Text <> "" And txtto.Text <> "" Then
                fdt = txtfrom.Text
                tdt = txtto.Text

                _genFun.ConvertToDate(fdt, frmdate, "dd/MM/yyyy")
                _genFun.ConvertToDate(tdt, todate, "dd/MM/yyyy")
            Else
                txtfrom.Text = Date.Today.AddDays(-1).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                txtto.Text = Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

                fdt = txtfrom.Text
                tdt = txtto.Text
                _genFun.ConvertToDate(fdt, frmdate, "dd/MM/yyyy")
                _genFun.ConvertToDate(tdt, todate, "dd/MM/yyyy")
            End If

            If txtPatientNo.Value <> "" Then
                ' The converted patient number is written back into the box, so the user sees the
                ' form that was actually searched.
                txtPatientNo.Value = patinfoBll.PatientNumberConvert(txtPatientNo.Value) 'pin convert
                mypat = txtPatientNo.Value.Trim()
            End If

            TransID = txtTransID.Value.Trim()
            Status = ""

            ' Any status code other than A, F, S or N leaves Status as an empty string.
            If cmbStatus.Value = "A" Then
                Status = "All"
            ElseIf cmbStatus.Value = "F" Then
                Status = "Failure"
            ElseIf cmbStatus.Value = "S" Then
                Status = "Success"
            ElseIf cmbStatus.Value = "N" Then
                Status = "Pending"
            End If

            If txtTransID.Value.Trim().Length > 0 Then
                TransID = txtTransID.Value.Trim()
            End If

            ' The "All" entry leaves gatewayID empty. Any other choice passes its PG_SLNO.
            If ddlPayGateway.SelectedValue = "0" Then
            Else
                gatewayID = ddlPayGateway.SelectedValue
            End If

            _dt = _OnlinePaymentBLL.GetPaymentDetails(mypat, "", frmdate, todate, "", Status, gatewayID, TransID)
            newcol = New DataColumn()
            newcol.ColumnName = "Photo"
            ' Adding a column with a DefaultValue fills every existing row with it. Each row
            ' therefore gets the same folder built from WebImagePath.
            newcol.DefaultValue = HospitalSetObj.WebImagePath & "\PatientPhoto\"
            _dt.Columns.Add(newcol)
            rptpat.DataSource = _dt
            rptpat.DataBind()

        Catch ex As Exception
            ' A failed search shows no rows from an earlier search, and tells the user.
            rptpat.DataSource = New DataTable
            rptpat.DataBind()
            ' The user sees only a generic message, and the exception details are not shown.
            _genFun.RunScript(Me, "alert('Search failed. Please try again.');", False)
        End Try

    End Sub


End Class
