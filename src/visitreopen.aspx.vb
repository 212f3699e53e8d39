' Shows a patient's closed visits and reopens the ones the user ticks. The search button converts
' the typed patient number, fetches the visit list and binds it to the grid, filling the header
' from the first row and each grid row's hidden keys and checkboxes. The save handler reads those
' hidden keys back on postback, so a search must have bound the grid first. For each ticked row it
' checks the bill status again before saving, then runs the search again so the grid shows the new
' state.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Public Class OP_VisitReOpen
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress
    Protected WithEvents hidOpnKey As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidMode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtpatientid As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents btnshow As Global.System.Web.UI.WebControls.Button
    Protected WithEvents imgPhoto As Global.System.Web.UI.WebControls.Image
    Protected WithEvents ptname As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents vdate As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents insurance As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents grdreopen As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents hdgrowscount As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnChanged As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnadvsav As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Instance used by the save handler; SearchReopen creates its own local one.
    ''' </summary>
    Dim OPReopenBLL As New Cylaza.Mediware.CAS.Domain.OPReopenBLL
    ''' <summary>
    ''' Helper used for the per-request session check and for writing caught exceptions to the log
    ''' file.
    ''' </summary>
    Dim _GenFun As New GenFunction()

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    ''' <summary>
    ''' Clears any message from an earlier action before running the lookup.
    ''' </summary>
    Protected Sub btnshow_Click(sender As Object, e As EventArgs) Handles btnshow.Click
        ShowMessage("")
        SearchReopen()
    End Sub

    Private Sub AdjustWindowHeight()
        ' Sizes the summary block to the window height less 95 pixels, so a 700-pixel window gives
        ' it 605.
        RunScript(" $('#SummaryDiv').height($(window).height() - 95);")
    End Sub

    Private Sub RunScript(ByVal Script As String)
        ' The key joins a 14-digit timestamp with a random number, so several scripts registered
        ' in one request under the same type get different keys and are not dropped as duplicates.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)), Script, True)
    End Sub

    ''' <summary>
    ''' An empty message clears and hides the message box. Any other text is shown and, unless
    ''' bAutoHide is False, fades out after 6000 ms.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)
        Dim scriptString As String
        If sMessage = "" Then
            scriptString = "$('#divMessage').html('').hide();"
        Else
            scriptString = "$('#divMessage').html('" & sMessage & "');$('#divMessage').show();"

            If bAutoHide Then
                scriptString += "$('#divMessage').delay(6000).fadeOut('slow');"
            End If
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(500)), scriptString, True)
    End Sub

    Private Sub SearchReopen()
        Dim SettingsBLL As New Cylaza.Mediware.CAS.Domain.SettingsBLL
        Dim objPhysicalDrive As New Cylaza.Mediware.CAS.Core.HospitalSettingsDto
        Dim dtcheck As New DataTable
        Dim OPReopenBLL As New Cylaza.Mediware.CAS.Domain.OPReopenBLL
        Dim Pbll As Cylaza.Mediware.CAS.Domain.PatientBLL
        Try

            ' Empties the grid up front, so a failed lookup never leaves the previous patient's
            ' visits on screen.
            grdreopen.DataSource = Nothing
            grdreopen.DataBind()
            Pbll = New Cylaza.Mediware.CAS.Domain.PatientBLL
            ' The converted patient number is written back to the textbox, so the user sees the
            ' form used for the lookup; the empty value attribute the page class sets would hide it.
            txtpatientid.Text = Pbll.PatientNumberConvert(txtpatientid.Text.Trim())
            txtpatientid.Attributes.Remove("value")

            ' Read before the input check because the photo URL below is built from its
            ' WebImagePath.
            objPhysicalDrive = SettingsBLL.GetHospitalSettings()
            ' Only a non-empty number reaches the query. An empty one gets a warning and focus,
            ' and nothing else on the page changes.
            If txtpatientid.Text.Trim().Length > 0 Then
                dtcheck = OPReopenBLL.GetVisitCloseList(txtpatientid.Text.Trim())
            Else
                RunScript("ShowError('Warning','Please enter patient ID')")
                txtpatientid.Focus()
                Exit Sub
            End If
            If dtcheck.Rows.Count = 0 Or dtcheck Is Nothing Then
                ' With no visits found, the header fields and photo are reset as well, so nothing
                ' from an earlier patient remains.
                grdreopen.DataSource = Nothing
                grdreopen.DataBind()
                RunScript("ShowError('Warning','Visit not found')")
                RunScript("$('#txtpatientid').focus();")
                ptname.InnerText = ""
                vdate.InnerText = ""
                insurance.InnerText = ""
                imgPhoto.ImageUrl = "~/img/nophoto.png"
                Exit Sub
            Else
                grdreopen.DataSource = Nothing
                grdreopen.DataBind()
                grdreopen.DataSource = dtcheck
                grdreopen.DataBind()
                ' Stores the bound row count in a hidden field that is posted back with the form.
                hdgrowscount.Value = dtcheck.Rows.Count
                ptname.InnerText = dtcheck.Rows(0)("PTC_PTNAME").ToString()
                ' The value is parsed with CDate, then printed day first with the invariant
                ' culture, so 5 March shows as 05/03 followed by the year.
                vdate.InnerText = CDate(dtcheck.Rows(0)("VSD_DATE").ToString()).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                insurance.InnerText = dtcheck.Rows(0)("INC_DESC").ToString()
                If dtcheck.Rows(0)("PTPHOTO").ToString() <> "" Then
                    ' Builds the photo URL by appending "/PatientPhoto/" and the file name to the
                    ' settings path. A file "a.jpg" becomes WebImagePath & "/PatientPhoto/a.jpg".
                    imgPhoto.ImageUrl = objPhysicalDrive.WebImagePath & "/PatientPhoto/" & dtcheck.Rows(0)("PTPHOTO").ToString()
                Else
                    imgPhoto.ImageUrl = "~/img/nophoto.png"
                End If

                Dim i As Integer
                ' Grid row i is matched to table row i because the grid was just bound from this
                ' table. The save handler later reads the keys copied here into the row's hidden
                ' fields.
                For i = 0 To dtcheck.Rows.Count - 1
                    Dim haid As HtmlInputHidden = grdreopen.Rows(i).Cells(2).FindControl("vscslnouniq")
                    Dim hadoid As HtmlInputHidden = grdreopen.Rows(i).Cells(2).FindControl("docode")
                    Dim chkcls As CheckBox = grdreopen.Rows(i).Cells(2).FindControl("chkclose")
                    Dim chkcop As CheckBox = grdreopen.Rows(i).Cells(3).FindControl("chkopen")
                    grdreopen.Rows(i).Cells(3).FindControl("chkopen").Focus()
                    haid.Value = dtcheck.Rows(i)("VSC_SLNOUNIQ").ToString()
                    hadoid.Value = dtcheck.Rows(i)("DO_CODE").ToString()
                    '''''''''close billing''<<''''''''''''
                    If dtcheck.Rows(i)("VSC_BILLSTATUS").ToString() = "Y" Then
                        chkcls.Checked = True
                    Else
                        chkcls.Checked = False
                        chkcop.Visible = False
                    End If

                Next
                txtpatientid.Focus()
            End If

        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' The grid was already emptied at the start, so after a logged failure the user sees
            ' an empty grid.
            dtcheck.Dispose()
            Exit Sub
        End Try
    End Sub

    Protected Sub btnadvsav_ServerClick(sender As Object, e As EventArgs) Handles btnadvsav.ServerClick
        Dim dtbillopen As New DataTable
        Dim cnt As Integer = 0
        Dim saved As Boolean = False
        Dim ReopenObjDto As New Cylaza.Mediware.CAS.Core.VisitDto
        Dim Pbll As New Cylaza.Mediware.CAS.Domain.PatientBLL
        Try
            ' A missing session value throws here; the catch logs it, says so and nothing is saved.
            ReopenObjDto.mh_Code = Session("HoCode").ToString.Trim
            ReopenObjDto.us_Code = Session("UserCode").ToString.Trim
            ReopenObjDto.pt_No = Pbll.PatientNumberConvert(txtpatientid.Text.Trim())
            Dim i As Integer
            ' cnt counts ticked rows whatever the save outcome. "Nothing to Save" appears only
            ' when no reopen box was ticked.
            For i = 0 To grdreopen.Rows.Count - 1
                Dim haid As HtmlInputHidden = grdreopen.Rows(i).Cells(2).FindControl("vscslnouniq")
                Dim hadoid As HtmlInputHidden = grdreopen.Rows(i).Cells(2).FindControl("docode")
                Dim chkcop As CheckBox = grdreopen.Rows(i).Cells(3).FindControl("chkopen")
                If chkcop.Checked = True Then
                    ' The status is read again per row, so a row whose status is no longer "Y" is
                    ' skipped without any message.
                    dtbillopen = OPReopenBLL.GetBillstatus(hadoid.Value, haid.Value)
                    If dtbillopen.Rows.Count > 0 Then
                        If dtbillopen.Rows(0)("VSC_BILLSTATUS").ToString = "Y" Then
                            ' The timestamp comes from the sysdate column of the status query and
                            ' is sent in 12-hour form with AM/PM, whatever the server's culture.
                            Dim getdata = OPReopenBLL.SaveReopenEntry(hadoid.Value, haid.Value, CDate(dtbillopen.Rows(0)("sysdate").ToString()).ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture), ReopenObjDto)
                            If getdata = True Then
                                saved = True
                                ' A message is registered for each row saved, so ticking several
                                ' rows queues several notices.
                                RunScript("ShowError('Info','Data saved successfully')")
                                RunScript(" $('#txtpatientid').focus();")
                            Else
                                RunScript("ShowError('Info','Data cannot be saved')")
                            End If
                        End If
                    End If
                    cnt = cnt + 1
                End If

            Next
            ' The grid is refreshed once every ticked row is saved, as rebinding it clears the ticks.
            If saved Then Call SearchReopen()
            If cnt = 0 Then
                RunScript("ShowError('Warning','Nothing to Save ')")
                RunScript("$('#txtpatientid').focus();")
            End If
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' Rows saved before the failure stay saved, and the grid is not refreshed here.
            RunScript("ShowError('Info','Data cannot be saved')")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Load runs before the button handlers on a postback, so the session check happens before any
    ''' search or save.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        _GenFun.CheckSession()
    End Sub
End Class
