Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.SqlDataLayer
Imports System.IO
Imports System.Text
Imports System.Net.Mail
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>
''' Page code for extending insurance pre-approvals. A search lists active requests in grdBatch. A
''' postback through vvv0, carrying the request number in hdnPreReqNo, loads one request into the
''' read-only detail labels. btSave then stores the extension and emails a summary built from those
''' labels. vvv switches back to the grid. Visibility of divGrid and divDetails, together with the
''' enabled state of btSave, is toggled as a set, so any new step should update all three together.
''' </summary>
Public Class NS_DailyVisitEntry
    Inherits System.Web.UI.Page

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents UpdateProgress1 As Global.System.Web.UI.UpdateProgress
    Protected WithEvents txtPtNo As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtPatName As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtFDate As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtTDate As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents btnSearch As Global.System.Web.UI.WebControls.Button
    Protected WithEvents grdBatch As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents div_GridDatasOnly As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents vvv0 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents hdnPreReqNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents divGrid As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivNocontent As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents vvv As Global.System.Web.UI.WebControls.Button
    Protected WithEvents divLbl_pId As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_PatientName As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_InsComp As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_TpaName As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_PolicyNo As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_PolicyName As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_DoctorName As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_NoOfDays As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_ReqDate As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_ReqAmnt As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_AppDate0 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_ApprAmount As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtAmount As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtNoOfDyas As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtExtndDate As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtRemarks As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents divDetails As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnInsSlNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents divViewVisitDates As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents UpdatePanel2 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress
    Protected WithEvents VisitListHolder As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents MsgButton As Global.System.Web.UI.WebControls.Button
    Protected WithEvents hdn_banner As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdn_value As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdndecimal As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdndecimalcount As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblClaim As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblFile As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidFolderName As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents DailyVisitEntry As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Page instance fields are rebuilt on every request, so these are only filled inside
    ''' btSave_Click, from ViewState entries written earlier by vvv0_Click.
    ''' </summary>
    Dim insurancename As String
    Dim tpaname As String
    ''' <summary>
    ''' Assigned only on the first GET. On postbacks it stays zero, so code that needs the count
    ''' across postbacks should read hdndecimalcount.Value instead.
    ''' </summary>
    Public decimalCount As Decimal
    ''' <summary>
    ''' When addScriptTag is set, the script is wrapped so it runs on jQuery's document ready. The
    ''' key joins the current second with Rnd, a value between 0 and 1 whose argument is not a
    ''' range. That keeps keys distinct, so two scripts registered in the same request and second
    ''' are not dropped as duplicates.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then Script = "$(document).ready(function() {   " & Script & "});"
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub
    ''' <summary>
    ''' An empty message clears and hides divMessage. Any other text is inserted as HTML and shown.
    ''' With bAutoHide it fades out after a 4000 ms delay. The key uses the same timestamp-plus-Rnd
    ''' scheme as RunScript.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)
        Dim sScript As String
        If sMessage = "" Then
            sScript = "$('#divMessage').html('').hide();"
        Else
            sScript = "$('#divMessage').html('" & sMessage & "');$('#divMessage').show();"
            If bAutoHide = True Then sScript = sScript & "$('#divMessage').delay(4000).fadeOut('slow');"
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(500), sScript, True)
    End Sub

    ''' <summary>
    ''' On the first GET only, this reads the decimal settings and starts in grid mode. On every
    ''' request it checks the session, then re-registers the date picker and table scripts and fixes
    ''' the grid sections. That repeat is needed because each partial postback re-renders the markup
    ''' those scripts act on.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objgnf As GenFunction
        Dim insubll As New InsuranceBLL
        If IsPostBack = False Then
            Dim objhbll As New HospitalBLL
            Dim objhdto As HospitalDto
            Dim hfilter As New Criteria
            ' Takes the first hospital record from an unfiltered Criteria. An empty result would
            ' throw here, and Page_Load has no handler for it.
            objhdto = objhbll.Retrieve(hfilter)(0)
            decimalCount = Convert.ToDecimal(objhdto.HospitalDecimal)
            ' Hidden inputs round-trip with each postback. The format string in hdndecimal is what
            ' vvv0_Click and grdBatch_RowDataBound later pass to Format.
            hdndecimalcount.Value = decimalCount
            hdndecimal.Value = insubll.FormatDecimal()

            divDetails.Visible = False
            btSave.Enabled = False
            divGrid.Visible = True
        End If
        ' Runs on every request, after the first-load setup above has already executed.
        objgnf = New GenFunction
        objgnf.CheckSession()

        Me.RunScript("DatePicker();")
        ' SetPager is called before any DataBind on this request, so it acts on whatever rows the
        ' grid restored from ViewState.
        SetPager()
        Me.RunScript("SetDatatables();")
    End Sub
    ''' <summary>
    ''' Validates the optional date range, builds extra filter text and rebinds grdBatch. Only
    ''' requests with status 'A' are listed. Both dates must be given or both left empty. If both
    ''' are empty, fDate and tDate keep DateTime's default value when passed to
    ''' GetInsurancePreRequestList.
    ''' </summary>
    Protected Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim oGenFunctions As New GenFunction

        Dim objinsBLL As New InsuranceBLL
        Dim objptbll As New PatientBLL
        Dim dtInsPreAppList As DataTable
        Dim fDate As DateTime
        Dim tDate As DateTime

        Try

            ' tDate is parsed only in this block and fDate only in the next one. When both boxes
            ' are filled, each is parsed once, and both are parsed before the comparison below.
            If txtFDate.Text <> "" Then
                If txtTDate.Text = "" Then
                    Me.RunScript("ShowError('Warning','Enter To Date');")
                    txtTDate.Focus()
                    Exit Sub
                ElseIf (oGenFunctions.ConvertToDate(txtTDate.Text, tDate, "dd/MM/yyyy") = False) Then
                    Me.RunScript("ShowError('Warning','Enter Valid To Date');")
                    txtTDate.Focus()
                    Exit Sub
                End If

            End If
            If txtTDate.Text <> "" Then
                If txtFDate.Text = "" Then
                    Me.RunScript("ShowError('Warning','Enter From Date');")
                    txtFDate.Focus()
                    Exit Sub
                ElseIf (oGenFunctions.ConvertToDate(txtFDate.Text, fDate, "dd/MM/yyyy") = False) Then
                    Me.RunScript("ShowError('Warning','Enter Valid From Date');")
                    txtFDate.Focus()
                    Exit Sub
                End If

            End If
            ' For example, From later than To fails this check and nothing is rebound. Equal dates
            ' pass.
            If txtFDate.Text <> "" AndAlso txtTDate.Text <> "" Then
                If fDate > tDate Then
                    Me.RunScript("ShowError('Warning','From Date Should Not Be Greater Than To Date');")
                    Exit Sub
                End If

            End If

            Dim filterpara As String
            ' Clauses are appended as SQL text with single quotes doubled. A name such as O'Neil
            ' becomes O''NEIL inside the LIKE pattern. The name match is case-insensitive because
            ' both sides are upper-cased.
            filterpara = " AND IPM.INSPRE_STATUS='A' "
            If txtPatName.Text.Trim <> "" Then
                filterpara = filterpara & " AND UPPER(PM.PTC_PTNAME) like '%" & Replace(txtPatName.Text.ToUpper, "'", "''") & "%'"
            End If
            If txtPtNo.Text.Trim <> "" Then
                ' The typed number is normalised through PatientNumberConvert before matching. The
                ' box is then overwritten with the trimmed, normalised form so the user sees what
                ' was searched.
                filterpara = filterpara & " AND PM.PT_NO = '" & Replace(objptbll.PatientNumberConvert(txtPtNo.Text), "'", "''") & "' "
                txtPtNo.Text = objptbll.PatientNumberConvert(txtPtNo.Text.Trim)
            End If
            dtInsPreAppList = objinsBLL.GetInsurancePreRequestList(fDate, tDate, "", filterpara)

            If dtInsPreAppList.Rows.Count > 0 Then
                ' A serial column is inserted at position 0 and filled 1, 2, 3… in row order. It
                ' is added only when rows exist, so an empty table never gets the column.
                dtInsPreAppList.Columns.Add("SLNO").SetOrdinal(0)
                For j As Integer = 0 To dtInsPreAppList.Rows.Count - 1

                    dtInsPreAppList.Rows(j)("SLNO") = j + 1

                Next
                grdBatch.DataSource = dtInsPreAppList
                grdBatch.DataBind()
                ' Called again after DataBind, because HeaderRow and the pager rows only exist
                ' once the grid is bound.
                SetPager()
                Me.RunScript("SetDatatables();")
                divGrid.Visible = True
                divDetails.Visible = False
                DivNocontent.Visible = False
            Else
                ' Binding Nothing clears rows left over from an earlier search.
                grdBatch.DataSource = Nothing
                grdBatch.DataBind()
                divGrid.Visible = False
                divDetails.Visible = True
                btSave.Enabled = True
                DivNocontent.Visible = True
                DivNocontent.InnerHtml = "<br /><div style='margin-top:50px' class='cssNoContent'>No Data Found.</div>"

            End If
            ' Runs after both branches. A completed search therefore always ends with the details
            ' hidden and Save disabled, whatever the else branch set.
            divDetails.Visible = False
            btSave.Enabled = False
        Catch ex As Exception
            Dim objApplicationSetting As New AppSettings
            ' Failures are written to the text log with the parsed dates. The user gets no message
            ' in this case.
            objApplicationSetting.SaveTextToFile("ExtendPreRequest  btnSearch_Click:" & ex.Message & "From DATE" & fDate & "To DATE" & tDate, Nothing, "", "")
        End Try

    End Sub

    Private Sub LoadPageContent()

    End Sub

    ''' <summary>
    ''' Loads the request numbered in hdnPreReqNo and fills the detail labels. If the request is
    ''' already extended ('E'), it warns and stays on the grid. Every DBNull column becomes an empty
    ''' label. If no row comes back, Rows(0) throws, the exception is logged, and the grid stays
    ''' visible.
    ''' </summary>
    Protected Sub vvv0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vvv0.Click
        Try
            Dim dtpreappReqList As DataTable
            Dim objinsBll As New InsuranceBLL

            dtpreappReqList = objinsBll.GetInsurancePreRequest(hdnPreReqNo.Value.Trim)
            If dtpreappReqList.Rows(0).Item("ExtendStatus") = "E" Then
                Me.RunScript("ShowError('Warning','Already Extended');")
                Exit Sub
            End If
            ' Shown as PatientNo and TYPE joined by " / ". The same text is later copied into the
            ' email table.
            divLbl_pId.InnerText = dtpreappReqList.Rows(0).Item("PatientNo").ToString + " / " + dtpreappReqList.Rows(0).Item("TYPE").ToString
            divLbl_PatientName.InnerText = dtpreappReqList.Rows(0).Item("PatientName")
            If Not IsDBNull(dtpreappReqList.Rows(0).Item("InsDesc")) Then
                divLbl_InsComp.InnerText = dtpreappReqList.Rows(0).Item("InsDesc")
                ' Kept in ViewState as well as in the label. btSave_Click uses these names to
                ' choose the recipient lookup, and an empty string there means the value was null.
                Me.ViewState("insurancename") = dtpreappReqList.Rows(0).Item("InsDesc")
            Else
                divLbl_InsComp.InnerText = ""
                Me.ViewState("insurancename") = ""
            End If
            ' A non-empty TPA name later makes btSave_Click email the TPA contact instead of the
            ' insurer.
            If Not IsDBNull(dtpreappReqList.Rows(0).Item("TpaName")) Then
                divLbl_TpaName.InnerText = dtpreappReqList.Rows(0).Item("TpaName")
                Me.ViewState("tpaname") = dtpreappReqList.Rows(0).Item("TpaName")
            Else
                divLbl_TpaName.InnerText = ""
                Me.ViewState("tpaname") = ""
            End If
            If Not IsDBNull(dtpreappReqList.Rows(0).Item("DoctorName")) Then
                divLbl_DoctorName.InnerText = dtpreappReqList.Rows(0).Item("DoctorName")
            Else
                divLbl_DoctorName.InnerText = ""
            End If
            If Not IsDBNull(dtpreappReqList.Rows(0).Item("PolicyName")) Then
                divLbl_PolicyName.InnerText = dtpreappReqList.Rows(0).Item("PolicyName")
            Else
                divLbl_PolicyName.InnerText = ""
            End If
            If Not IsDBNull(dtpreappReqList.Rows(0).Item("PolicyNo")) Then
                divLbl_PolicyNo.InnerText = dtpreappReqList.Rows(0).Item("PolicyNo")
            Else
                divLbl_PolicyNo.InnerText = ""
            End If
            If Not IsDBNull(dtpreappReqList.Rows(0).Item("PreReqAmnt")) Then
                ' Val reads the leading number from the value, and Format applies the hospital's
                ' format string. For instance, 1250.5 with a format of "0.00" would give
                ' "1250.50".
                divLbl_ReqAmnt.InnerText = Format(Val(dtpreappReqList.Rows(0).Item("PreReqAmnt")), hdndecimal.Value)
            Else
                divLbl_ReqAmnt.InnerText = ""
            End If
            If Not IsDBNull(dtpreappReqList.Rows(0).Item("PreReqDate")) Then
                divLbl_ReqDate.InnerText = dtpreappReqList.Rows(0).Item("PreReqDate")
            Else
                divLbl_ReqDate.InnerText = ""
            End If
            If Not IsDBNull(dtpreappReqList.Rows(0).Item("NoOfDays")) Then
                divLbl_NoOfDays.InnerText = dtpreappReqList.Rows(0).Item("NoOfDays")
            Else
                divLbl_NoOfDays.InnerText = ""
            End If
            If Not IsDBNull(dtpreappReqList.Rows(0).Item("ApprDate")) Then
                divLbl_AppDate0.InnerText = dtpreappReqList.Rows(0).Item("ApprDate")
            Else
                divLbl_AppDate0.InnerText = ""
            End If
            If Not IsDBNull(dtpreappReqList.Rows(0).Item("ApprAmnt")) Then
                divLbl_ApprAmount.InnerText = Format(Val(dtpreappReqList.Rows(0).Item("ApprAmnt")), hdndecimal.Value)
            Else
                divLbl_ApprAmount.InnerText = ""
            End If

            ' Switches to detail mode. These same three settings are reversed by vvv_Click.
            divDetails.Visible = True
            btSave.Enabled = True
            divGrid.Visible = False

        Catch ex As Exception
            Dim sMsg As String = "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl()
            Dim objGenFunctions As New GenFunction
            objGenFunctions.AddToLogFile(sMsg, ex, "", "")
        End Try
    End Sub


    ''' <summary>
    ''' Returns to grid mode. It is also called at the end of a successful save.
    ''' </summary>
    Protected Sub vvv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vvv.Click
        divDetails.Visible = False
        btSave.Enabled = False
        divGrid.Visible = True

    End Sub
    ''' <summary>
    ''' Validates the inputs and saves the extension through UpdateInsurencePreRequest with
    ''' "Extend". Then, for each hospital record, it fills an HTML mail template and sends it to the
    ''' TPA or insurer contact. Finally it clears the inputs, reruns the search and returns to the
    ''' grid. Any exception skips the remaining steps and is only logged.
    ''' </summary>
    Protected Sub btSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.Click
        Dim objBll As InsuranceBLL
        Dim ObjDto As InsurancePreRequestMasterDto
        Dim objCmn As GenFunction
        'For mail triggering
        Dim objHospitalBll As HospitalBLL
        Dim ObjHospitalDtoList As List(Of HospitalDto)
        Dim objCriteria As Criteria

        Try

            objBll = New InsuranceBLL
            ObjDto = New InsurancePreRequestMasterDto
            objCmn = New GenFunction

            objHospitalBll = New HospitalBLL
            objCriteria = New Criteria
            ' GetCriteria is called on the criteria before Retrieve. Every record returned
            ' produces one pass of the mail loop below.
            objCriteria.GetCriteria()
            ObjHospitalDtoList = objHospitalBll.Retrieve(objCriteria)
            ' Created up front so the Dispose calls in the no-send branches always have an object.
            ' The send path replaces it with a fresh message.
            Dim mMailMessage1 As New MailMessage
            Dim dtwebLink As DataTable
            dtwebLink = objBll.Getweblink
            If lblClaim.Value = "" Then
                Me.ViewState("Weburl") = ""
            End If
            If lblFile.Value = "" Then
                Me.ViewState("Othrs_Weburl") = ""
            End If
            ' The date defaults to today only when the box is empty. Non-empty text that fails to
            ' parse, such as "abc", is rejected by the next check before the default would matter.
            Dim ExtDate As DateTime
            If txtExtndDate.Text = "" Then
                ExtDate = DateTime.Today
            Else

                If (objCmn.ConvertToDate(txtExtndDate.Text, ExtDate, "dd/MM/yyyy") = False) Then
                    ExtDate = DateTime.Today
                End If
            End If
            ' Parses a second time, into ObjDto.ExtDate, purely as a validity test. The result is
            ' overwritten by ExtDate below.
            If txtExtndDate.Text <> "" AndAlso objCmn.ConvertToDate(txtExtndDate.Text, ObjDto.ExtDate, "dd/MM/yyyy") = False Then
                Me.RunScript("ShowError('Warning','Enter Valid  Date');")
                txtExtndDate.Focus()
                Exit Sub
            End If
            ' The days field is required only while it is enabled on the form. A disabled field
            ' passes with whatever value it holds.
            If txtNoOfDyas.Disabled = False Then
                If txtNoOfDyas.Value.Trim = "" Then
                    Me.RunScript("ShowError('Warning','Enter No of days');")
                    txtNoOfDyas.Focus()
                    Exit Sub
                End If
            End If

            If txtAmount.Value.Trim = "" Then
                Me.RunScript("ShowError('Warning','Enter Amount');")
                txtAmount.Focus()
                Exit Sub
            End If

            ObjDto.EditUser = Session("UserCode")
            ObjDto.InsurancePreReqSlNo = hdnPreReqNo.Value
            ' CDbl throws on non-numeric text such as "12a". The Catch then logs it before any
            ' update is made, so nothing is saved and no warning is shown.
            ObjDto.ExtAmount = CDbl(txtAmount.Value)
            ObjDto.ExtDate = ExtDate
            ObjDto.ExtUser = Session("UserCode")
            ObjDto.ExtRemarks = txtRemarks.Text
            ObjDto.ExtNoOfDays = txtNoOfDyas.Value

            ' The extension is stored before any mail is sent. A later mail failure leaves the
            ' update in place, but the success message, the input reset and the grid refresh are
            ' all skipped.
            objBll.UpdateInsurencePreRequest(ObjDto, "Extend", "")
            Dim MailBody1 As String
            Dim builder As StringBuilder
            Dim ServerPath As String
            Dim fileDtls As FileInfo
            ' tempEmailTo and the template text are rebuilt per hospital record. One record
            ' therefore cannot carry its recipient into another record's pass.
            For Each _hospitaldto As HospitalDto In ObjHospitalDtoList
                ' An empty server name falls back to Gmail's SMTP host. An empty sender falls back
                ' to a fixed sender address, a password from the FallbackMailPassword app setting,
                ' and SSL on.
                If _hospitaldto.mailserverip = "" Then
                    _hospitaldto.mailserverip = "smtp.gmail.com"
                End If
                If _hospitaldto.flashmail = "" Then
                    _hospitaldto.flashmail = "mailer@hospital.example"
                    _hospitaldto.mailidpwd = ConfigurationManager.AppSettings("FallbackMailPassword")
                    _hospitaldto.sslenable = 1
                End If
                ' The template is re-read each pass because its placeholders are replaced in
                ' place. A shared copy would have no placeholders left after the first pass.
                ServerPath = Server.MapPath("~/Insurance/html/InsurancePreapproval.html")
                fileDtls = New FileInfo(ServerPath)
                Dim objStreamReader1 As StreamReader = fileDtls.OpenText
                MailBody1 = Server.HtmlDecode(objStreamReader1.ReadToEnd())
                objStreamReader1.Close()

                ' Builds a 16-column header row and one data row in matching order. Adding a
                ' column means adding a header cell and a data cell at the same position.
                builder = New StringBuilder
                builder.AppendLine("<table class='TableData' cellspacing='0' cellpadding='4' style='width:100%;'>")
                builder.AppendLine("<tr  style='vertical-align: middle;height:40px'>")
                builder.AppendLine("<td height='30' class='sl' style='width:5%;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'>")
                builder.AppendLine("<strong style='float:left'>")
                builder.AppendLine("Sl#</strong></td>")
                builder.AppendLine("<td height='30' class='pno' style='width:12%;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'>")
                builder.AppendLine("<strong style='float:left'>")
                builder.AppendLine("Patient No</strong></td>")
                builder.AppendLine("<td height='25' class='pname' style='color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'>")
                builder.AppendLine("<strong style='float:left'>")
                builder.AppendLine("Patient Name </strong></td>")
                builder.AppendLine("<td class='Cpta' style='width:8%;text-align:left;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'><strong >")
                builder.AppendLine("TPA</strong></td>")
                builder.AppendLine("<td class='Cins' style='width:8%;text-align:left;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'><strong >")
                builder.AppendLine("Insurance</strong></td>")
                builder.AppendLine("<td height='25' class='Cplname'  style='width:15%;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'>")
                builder.AppendLine("<strong style='float:left'>")
                builder.AppendLine("Policy Name</strong></td>")
                builder.AppendLine("<td height='25' class='CPlno'  style='width:15%;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'>")
                builder.AppendLine("<strong style='float:left'>")
                builder.AppendLine("Policy No</strong></td>")
                builder.AppendLine("<td class='CDoc' style='width:12%;text-align:right;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'><strong >")
                builder.AppendLine("Doctor</strong></td>")
                builder.AppendLine("<td class='CDays' style='width:12%;text-align:right;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'><strong >")
                builder.AppendLine("No of Days</strong></td>")
                builder.AppendLine("<td class='CRDate' style='width:12%;text-align:right;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'><strong >")
                builder.AppendLine("Request Date</strong></td>")
                builder.AppendLine("<td class='CRamt' style='width:12%;text-align:right;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'><strong >")
                builder.AppendLine("Requested Amount</strong></td>")
                builder.AppendLine("<td class='CADate' style='width:12%;text-align:right;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'><strong >")
                builder.AppendLine("Approved Date</strong></td>")
                builder.AppendLine("<td class='CAamt' style='width:12%;text-align:right;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'><strong >")
                builder.AppendLine("Approved Amount</strong></td>")
                builder.AppendLine("<td  class='CExtDate' style='width:12%;text-align:right;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'><strong >")
                builder.AppendLine("Extend Date</strong></td>")
                builder.AppendLine("<td class='CExtDays' style='width:12%;text-align:right;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'><strong >")
                builder.AppendLine("Extension Days</strong></td>")
                builder.AppendLine("<td class='CExtamt' style='width:12%;text-align:right;color:#000;background-color:#DDDDDD;height:25px;margin-bottom:5px;'><strong >")
                builder.AppendLine("Extend Amount</strong></td>")
                builder.AppendLine("</tr>")
                ' The row is filled from labels and ViewState entries set by vvv0_Click on an
                ' earlier postback. It does not read the database again.
                insurancename = Me.ViewState("insurancename")
                tpaname = Me.ViewState("tpaname")

                builder.AppendLine("<tr>")
                ' The serial is fixed at 1 because the table only ever describes the single
                ' request being extended.
                builder.AppendLine("<td class='TableData' style='width:5%;text-align:left'>" & 1 & "</td>")
                ' Every cell value is HTML-encoded, so characters such as & or < in names appear
                ' as text and do not alter the table markup.
                builder.AppendLine("<td class='TableData'style='width:12%;white-space:normal;' >" & HttpUtility.HtmlEncode(divLbl_pId.InnerText) & "</td>")
                builder.AppendLine("<td class='TableData'style='white-space:normal;' >" & HttpUtility.HtmlEncode(divLbl_PatientName.InnerText) & "</td>")
                builder.AppendLine("<td class='TableData'style='width:15%;white-space:normal;' >" & HttpUtility.HtmlEncode(tpaname) & "</td>")
                builder.AppendLine("<td class='TableData'style='width:8%;white-space:normal;' >" & HttpUtility.HtmlEncode(insurancename) & "</td>")
                builder.AppendLine("<td class='TableData'style='white-space:normal;' >" & HttpUtility.HtmlEncode(divLbl_PolicyName.InnerText) & "</td>")
                builder.AppendLine("<td class='TableData'style='white-space:normal;' >" & HttpUtility.HtmlEncode(divLbl_PolicyNo.InnerText) & "</td>")
                builder.AppendLine("<td class='TableData'style='width:8%;white-space:normal;' >" & HttpUtility.HtmlEncode(divLbl_DoctorName.InnerText) & "</td>")
                builder.AppendLine("<td class='TableData'style='width:8%;white-space:normal;' >" & HttpUtility.HtmlEncode(divLbl_NoOfDays.InnerText) & "</td>")
                builder.AppendLine("<td class='TableData'style='text-align:right;width:12%;white-space:normal;' >" & HttpUtility.HtmlEncode(divLbl_ReqDate.InnerText) & "</td>")
                builder.AppendLine("<td class='TableData'style='text-align:right;width:12%;white-space:normal;' >" & HttpUtility.HtmlEncode(divLbl_ReqAmnt.InnerText) & "</td>")
                builder.AppendLine("<td class='TableData'style='text-align:right;width:12%;white-space:normal;' >" & HttpUtility.HtmlEncode(divLbl_AppDate0.InnerText) & "</td>")
                builder.AppendLine("<td class='TableData'style='text-align:right;width:12%;white-space:normal;' >" & HttpUtility.HtmlEncode(divLbl_ApprAmount.InnerText) & "</td>")
                builder.AppendLine("<td class='TableData'style='text-align:right;width:12%;white-space:normal;' >" & HttpUtility.HtmlEncode(txtExtndDate.Text) & "</td>")
                builder.AppendLine("<td class='TableData'style='text-align:right;width:12%;white-space:normal;' >" & HttpUtility.HtmlEncode(txtNoOfDyas.Value) & "</td>")
                builder.AppendLine("<td class='TableData'style='text-align:right;width:12%;white-space:normal;' >" & HttpUtility.HtmlEncode(txtAmount.Value) & "</td>")
                builder.AppendLine("</tr>")
                builder.AppendLine("</table>")

                ' Rendering a Literal writes its Text unchanged, so RequestTableHtml equals the
                ' markup built above.
                Dim itemSummary1 As New Literal
                itemSummary1.Text = builder.ToString
                Dim st1 As StringBuilder = New StringBuilder
                Dim stw1 As StringWriter = New StringWriter(st1)
                Dim htmlTextWriter1 As System.Web.UI.HtmlTextWriter = New System.Web.UI.HtmlTextWriter(stw1)
                itemSummary1.RenderControl(htmlTextWriter1)
                'Mail format
                Dim RequestTableHtml As String = st1.ToString()

                mMailMessage1.IsBodyHtml = True

                ' Only the heading is encoded. The hospital name, address and table markup go into
                ' the template as-is, and the table markup was encoded cell by cell above.
                MailBody1 = Replace(MailBody1, "[Head]", HttpUtility.HtmlEncode(" Extend Pre Approval Requested Details - " + divLbl_PatientName.InnerText))

                MailBody1 = Replace(MailBody1, "[INSURANCE]", _hospitaldto.HospitalName)
                ' The parts are joined as Address1, ", ", Address2+Address3, ", ", Address4. With
                ' parts A, B, C and D this gives "A, BC, D".
                MailBody1 = Replace(MailBody1, "[INSURANCEADDRESS]", _hospitaldto.HospitalAddress1 + ", " + _hospitaldto.HospitalAddress2 + _hospitaldto.HospitalAddress3 + ", " + _hospitaldto.HospitalAddress4)
                MailBody1 = Replace(MailBody1, "[Date]", Date.Today.Date.ToString("dd/MMM/yyyy"))

                MailBody1 = MailBody1.Replace("[Content1]", RequestTableHtml)
                ' The print timestamp uses the invariant culture, so the AM/PM marker and digits
                ' do not depend on the server's locale.
                MailBody1 = MailBody1.Replace("[PrintDate]", DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture))

                Dim tempDtInsurance As DataTable
                Dim tempEmailTo As String = ""

                ' A non-empty TPA name selects contacts of TYPE "T" looked up by that name.
                ' Otherwise the insurer name is used with TYPE "I". insurancename is trimmed
                ' without a null check, so it relies on vvv0_Click having stored at least an empty
                ' string.
                If tpaname <> "" Then
                    tempDtInsurance = objBll.GetInsurance(tpaname.Trim)
                    If tempDtInsurance.Rows.Count > 0 Then
                        ' Each matching row may send its own mail. [Address] is replaced only by
                        ' the first matching row, since later Replace calls find no placeholder.
                        ' tempEmailTo is not reset per row, so a row with an empty EMAILID reuses
                        ' the previous row's address.
                        For i As Integer = 0 To tempDtInsurance.Rows.Count - 1
                            If tempDtInsurance.Rows(i)("TYPE").ToString = "T" Then
                                Dim address As String = HttpUtility.HtmlEncode(tempDtInsurance.Rows(i)("NAME").ToString) + "<br/>" + HttpUtility.HtmlEncode(tempDtInsurance.Rows(i)("ADD1").ToString)
                                If tempDtInsurance.Rows(i)("ADD2").ToString <> "" Then
                                    address += "<br/>" + HttpUtility.HtmlEncode(tempDtInsurance.Rows(i)("ADD2").ToString)
                                End If
                                If tempDtInsurance.Rows(i)("PHNO").ToString <> "" Then
                                    address += "<br/>" + HttpUtility.HtmlEncode(tempDtInsurance.Rows(i)("PHNO").ToString)
                                End If
                                If tempDtInsurance.Rows(i)("EMAILID").ToString <> "" Then
                                    tempEmailTo = tempDtInsurance.Rows(i)("EMAILID").ToString
                                End If
                                MailBody1 = Replace(MailBody1, "[Address]", address)
                                ' EMAILREQ "N" suppresses mail for that row. Any other value
                                ' builds a fresh message with the current body and sender. The
                                ' message is then dropped unsent if no recipient has been found
                                ' yet.
                                If tempDtInsurance.Rows(i)("EMAILREQ").ToString = "N" Then
                                    mMailMessage1.Dispose()
                                Else
                                    mMailMessage1 = New MailMessage With {.IsBodyHtml = True}
                                    mMailMessage1.Subject = " Extend Pre Approval Requested Details  - " + divLbl_PatientName.InnerText
                                    mMailMessage1.Body = MailBody1
                                    mMailMessage1.From = New System.Net.Mail.MailAddress(_hospitaldto.flashmail)
                                    If tempEmailTo = "" Then
                                        mMailMessage1.Dispose()
                                    Else
                                        mMailMessage1.To.Add(tempEmailTo)
                                        ' The logo is attached with ContentId HospitalLogo.png, so
                                        ' the HTML body can refer to it as cid:HospitalLogo.png.
                                        Dim pathString As String = Server.MapPath("~/img/HospitalLogo.png")
                                        Dim attachment As New System.Net.Mail.Attachment(pathString)
                                        attachment.ContentId = "HospitalLogo.png" ' Assigning the ContentId for the file
                                        mMailMessage1.Attachments.Add(attachment) ' Adding the attachements to mail
                                        Dim smtpmail As New SmtpClient(_hospitaldto.mailserverip)
                                        ' Credentials are set only when a password is present.
                                        ' Otherwise the client sends without explicit credentials.
                                        If _hospitaldto.mailidpwd <> "" Then

                                            smtpmail.Credentials = New Net.NetworkCredential(_hospitaldto.flashmail, _hospitaldto.mailidpwd)
                                        End If

                                        ' The trimmed text is compared numerically to 1 through
                                        ' late conversion. "1" enables SSL and "0" disables it,
                                        ' while text that is not a number would throw and be
                                        ' logged.
                                        If _hospitaldto.sslenable.Trim = 1 Then
                                            smtpmail.EnableSsl = True
                                        Else
                                            smtpmail.EnableSsl = False
                                        End If

                                        smtpmail.Port = _hospitaldto.smtpport
                                        ' Send is synchronous. A failure here ends the whole loop,
                                        ' so later rows and hospital records get no mail.
                                        smtpmail.Send(mMailMessage1)
                                        mMailMessage1.Dispose()
                                        smtpmail.Dispose()
                                    End If
                                End If
                            Else
                                ' A contact row of the other type sends nothing and just disposes
                                ' the current message.
                                mMailMessage1.Dispose()
                            End If
                        Next

                    End If
                Else
                    ' The same row handling as the TPA branch, applied to insurer contacts of TYPE
                    ' "I".
                    tempDtInsurance = objBll.GetInsurance(insurancename.Trim)
                    If tempDtInsurance.Rows.Count > 0 Then
                        For i As Integer = 0 To tempDtInsurance.Rows.Count - 1
                            If tempDtInsurance.Rows(i)("TYPE").ToString = "I" Then
                                Dim address As String = HttpUtility.HtmlEncode(tempDtInsurance.Rows(i)("NAME").ToString) + "<br/>" + HttpUtility.HtmlEncode(tempDtInsurance.Rows(i)("ADD1").ToString)
                                If tempDtInsurance.Rows(i)("ADD2").ToString <> "" Then
                                    address += "<br/>" + HttpUtility.HtmlEncode(tempDtInsurance.Rows(i)("ADD2").ToString)
                                End If
                                If tempDtInsurance.Rows(i)("PHNO").ToString <> "" Then
                                    address += "<br/>" + HttpUtility.HtmlEncode(tempDtInsurance.Rows(i)("PHNO").ToString)
                                End If
                                If tempDtInsurance.Rows(i)("EMAILID").ToString <> "" Then
                                    tempEmailTo = tempDtInsurance.Rows(i)("EMAILID").ToString
                                End If
                                MailBody1 = Replace(MailBody1, "[Address]", address)
                                If tempDtInsurance.Rows(i)("EMAILREQ").ToString = "N" Then
                                    mMailMessage1.Dispose()
                                Else
                                    mMailMessage1 = New MailMessage With {.IsBodyHtml = True}
                                    mMailMessage1.Subject = " Extend Pre Approval Requested Details   - " + divLbl_PatientName.InnerText
                                    mMailMessage1.Body = MailBody1
                                    mMailMessage1.From = New System.Net.Mail.MailAddress(_hospitaldto.flashmail)
                                    If tempEmailTo = "" Then
                                        mMailMessage1.Dispose()
                                    Else
                                        mMailMessage1.To.Add(tempEmailTo)
                                        Dim pathString As String = Server.MapPath("~/img/HospitalLogo.png")
                                        Dim attachment As New System.Net.Mail.Attachment(pathString)
                                        attachment.ContentId = "HospitalLogo.png" ' Assigning the ContentId for the file
                                        mMailMessage1.Attachments.Add(attachment) ' Adding the attachements to mail
                                        Dim smtpmail As New SmtpClient(_hospitaldto.mailserverip)
                                        If _hospitaldto.mailidpwd <> "" Then

                                            smtpmail.Credentials = New Net.NetworkCredential(_hospitaldto.flashmail, _hospitaldto.mailidpwd)
                                        End If

                                        If _hospitaldto.sslenable.Trim = 1 Then
                                            smtpmail.EnableSsl = True
                                        Else
                                            smtpmail.EnableSsl = False
                                        End If

                                        smtpmail.Port = _hospitaldto.smtpport
                                        smtpmail.Send(mMailMessage1)
                                        mMailMessage1.Dispose()
                                        smtpmail.Dispose()
                                    End If
                                End If
                            Else
                                mMailMessage1.Dispose()
                            End If
                        Next

                    End If


                End If

            Next


            ' These run only after every mail pass succeeds. The search is rerun with the filters
            ' still in the text boxes, so the grid reflects the new state.
            Me.RunScript("ShowSuccess();")
            txtAmount.Value = ""
            txtNoOfDyas.Value = ""
            txtRemarks.Text = ""
            btnSearch_Click(sender, e)
            ' Called after the search so the final visibility is grid mode, whatever branch
            ' btnSearch_Click ended in.
            vvv_Click(sender, e)
        Catch ex As Exception
            Dim sMsg As String = "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl()
            Dim objGenFunctions As New GenFunction
            objGenFunctions.AddToLogFile(sMsg, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Reformats the text of cells 8 and 11 in each data row with the hospital format string. Val
    ''' turns blank or non-numeric text into 0, so such cells show a formatted zero. Reordering grid
    ''' columns changes which values these indexes touch.
    ''' </summary>
    Protected Sub grdBatch_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdBatch.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            e.Row.Cells(8).Text = Format(Val(e.Row.Cells(8).Text), hdndecimal.Value)
            e.Row.Cells(11).Text = Format(Val(e.Row.Cells(11).Text), hdndecimal.Value)
        End If
    End Sub
    ''' <summary>
    ''' Moves the header row into a thead section and the pager rows into thead and tfoot, so the
    ''' rendered table has the sections client-side table scripts rely on. Each row is checked for
    ''' Nothing because an unbound grid has no header or pager rows.
    ''' </summary>
    Private Sub SetPager()

        grdBatch.UseAccessibleHeader = True

        If Not IsNothing(grdBatch.HeaderRow) Then
            grdBatch.HeaderRow.TableSection = TableRowSection.TableHeader
        End If

        If Not IsNothing(grdBatch.TopPagerRow) Then
            grdBatch.TopPagerRow.TableSection = TableRowSection.TableHeader
        End If

        If Not IsNothing(grdBatch.BottomPagerRow) Then
            grdBatch.BottomPagerRow.TableSection = TableRowSection.TableFooter
        End If
    End Sub

End Class
