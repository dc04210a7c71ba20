' Lists in-patients whose DateDif is larger than their allowed days, in one of two modes: a cash
' list (PAC_PAYCASH "Y", bounded by PAN_PNROOMDAYS) or a non-cash list (bounded by
' PAN_APPROVALDAY). LoadStayIncreaseList fetches the final assessments for the session's HoCode,
' filters and reshapes them into a display table, binds the grid, and swaps which of two grid
' columns is visible. The first load shows the cash list. The two radio buttons reload in their
' own mode, and paging reloads in whichever mode rdoCash says is selected. A row command leaves
' for Assessment.aspx in edit mode.
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Reflection
Imports System.Globalization


Partial Class PAssessment_AssessmentStayIncreaseList
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Created fresh with each page instance, so nothing held here survives between requests.
    ''' </summary>
    Dim _PassessBLL As New PAssessmentBLL
    Dim _GenFun As New GenFunction
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only the first request loads here; postbacks reload through the paging and radio
        ' handlers, so the grid is not bound twice.
        If Not Me.Page.IsPostBack Then

            ' FrmPage=ASS in the query string shows a saved message; a missing or different value
            ' shows nothing.
            If Not IsNothing(Request("FrmPage")) Then
                If Request("FrmPage") = "ASS" Then
                    _GenFun.RunScript(Me, "ShowError('Info','Data Saved ')", True)
                End If
            End If
            LoadStayIncreaseList("CA")
        End If
    End Sub

    Protected Sub grdStayIncGrid_PageIndexChanging(sender As Object, e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles grdStayIncGrid.PageIndexChanging
        ' The index is set before rebinding so the rebuilt table opens on the requested page.
        grdStayIncGrid.PageIndex = e.NewPageIndex
        If rdoCash.Checked = True Then
            Call LoadStayIncreaseList("CA")
        Else
            Call LoadStayIncreaseList("CR")
        End If
    End Sub

    ''' <summary>
    ''' "CA" picks the cash filter; every other value, here "CR", takes the non-cash branch.
    ''' </summary>
    Private Sub LoadStayIncreaseList(type As String)
        Try
            ' Runs before the Session read below.
            _GenFun.CheckSession()
            ' If HoCode is missing from the session, ToString on Nothing throws and the Catch
            ' block shows the generic error.
            Dim dtFinalAssess As DataTable = _PassessBLL.GetFinalAssessmentOfInPatients("", Session("HoCode").ToString().Trim(), "")
            If (dtFinalAssess.Rows.Count > 0) Then
                ' The columns are added without types, so every value is held as a string for
                ' display.
                Dim dtStayinIncreaseList As New DataTable
                dtStayinIncreaseList.Columns.Add("Sl_No")
                dtStayinIncreaseList.Columns.Add("PAN_CODE")
                dtStayinIncreaseList.Columns.Add("PT_NO")
                dtStayinIncreaseList.Columns.Add("IP_NO")
                dtStayinIncreaseList.Columns.Add("PAD_ASMTDATE")
                dtStayinIncreaseList.Columns.Add("PAC_ASSESSMENTPENDING")
                dtStayinIncreaseList.Columns.Add("PTC_PTNAME")
                dtStayinIncreaseList.Columns.Add("DateDif")
                dtStayinIncreaseList.Columns.Add("PAN_PNROOMDAYS")
                dtStayinIncreaseList.Columns.Add("RCC_DESC")
                dtStayinIncreaseList.Columns.Add("AssStatDesc")
                dtStayinIncreaseList.Columns.Add("ApprDays")

                ' Only kept rows are counted, so the serial numbers run 1 to n with no gaps.
                Dim Sno As Integer = 0
                If type = "CA" Then
                    For Each row As DataRow In dtFinalAssess.Rows
                        ' Example: PAN_PNROOMDAYS 3, DateDif 5 and PAC_PAYCASH "Y" keeps the row;
                        ' with DateDif 3 it is left out.
                        If row("PAN_PNROOMDAYS") < row("DateDif") AndAlso row("PAC_PAYCASH") = "Y" Then
                            Sno = Sno + 1
                            Dim drstayincrse As DataRow
                            drstayincrse = dtStayinIncreaseList.NewRow()
                            drstayincrse("Sl_No") = Sno
                            drstayincrse("PAN_CODE") = row("PAN_CODE")
                            drstayincrse("PT_NO") = row("PT_NO")
                            drstayincrse("IP_NO") = row("IP_NO")
                            ' Invariant culture keeps the slash separators whatever the server
                            ' culture is.
                            drstayincrse("PAD_ASMTDATE") = CDate(row("PAD_ASMTDATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                            drstayincrse("PAC_ASSESSMENTPENDING") = row("PAC_ASSESSMENTPENDING")
                            drstayincrse("PTC_PTNAME") = row("PTC_PTNAME")
                            drstayincrse("DateDif") = row("DateDif")
                            drstayincrse("PAN_PNROOMDAYS") = row("PAN_PNROOMDAYS")
                            drstayincrse("RCC_DESC") = row("RCC_DESC")
                            ' Only "Y" gives Pending; any other value, blank included, gives
                            ' Completed.
                            If drstayincrse("PAC_ASSESSMENTPENDING") = "Y" Then
                                drstayincrse("AssStatDesc") = "Pending"
                            Else
                                drstayincrse("AssStatDesc") = "Completed"
                            End If
                            ' The cash list has no approval bound, so this is fixed at 0.
                            drstayincrse("ApprDays") = 0
                            dtStayinIncreaseList.Rows.Add(drstayincrse)
                            dtStayinIncreaseList.AcceptChanges()
                        End If
                    Next
                Else

                    For Each row As DataRow In dtFinalAssess.Rows
                        Dim appDaysV As Double = 0.0
                        ' A null approval day becomes 0, which then fails the "> 0" test, so such
                        ' rows never appear in this list.
                        appDaysV = IIf(IsDBNull(row("PAN_APPROVALDAY")), 0, row("PAN_APPROVALDAY"))
                        ' `And` does not short-circuit, so all three tests run on every row.
                        ' Example: approval 4, DateDif 6 and PAC_PAYCASH "N" keeps the row;
                        ' approval 6 with DateDif 6 drops it. Cash rows are never included here.
                        If appDaysV > 0 And appDaysV < row("DateDif") And row("PAC_PAYCASH") <> "Y" Then
                            Sno = Sno + 1
                            Dim drstayincrse As DataRow
                            drstayincrse = dtStayinIncreaseList.NewRow()
                            drstayincrse("Sl_No") = Sno
                            drstayincrse("PAN_CODE") = row("PAN_CODE")
                            drstayincrse("PT_NO") = row("PT_NO")
                            drstayincrse("IP_NO") = row("IP_NO")
                            drstayincrse("PAD_ASMTDATE") = CDate(row("PAD_ASMTDATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                            drstayincrse("PAC_ASSESSMENTPENDING") = row("PAC_ASSESSMENTPENDING")
                            drstayincrse("PTC_PTNAME") = row("PTC_PTNAME")
                            drstayincrse("DateDif") = row("DateDif")
                            ' Room days are zeroed in this mode because ApprDays carries the bound
                            ' instead.
                            drstayincrse("PAN_PNROOMDAYS") = 0
                            drstayincrse("RCC_DESC") = row("RCC_DESC")
                            If drstayincrse("PAC_ASSESSMENTPENDING") = "Y" Then
                                drstayincrse("AssStatDesc") = "Pending"
                            Else
                                drstayincrse("AssStatDesc") = "Completed"
                            End If
                            ' The filter above has already ensured this value is non-null and
                            ' positive.
                            drstayincrse("ApprDays") = Val(row("PAN_APPROVALDAY"))
                            dtStayinIncreaseList.Rows.Add(drstayincrse)
                            dtStayinIncreaseList.AcceptChanges()
                        End If

                    Next
                End If

                ' If filtering leaves nothing, the grid is cleared and #infodiv is shown in its
                ' place.
                If dtStayinIncreaseList.Rows.Count > 0 Then
                    grdStayIncGrid.DataSource = dtStayinIncreaseList
                    grdStayIncGrid.DataBind()
                    If type = "CA" Then
                        ' Columns 6 and 7 are toggled only when rows exist: cash hides 6 and shows
                        ' 7, non-cash does the reverse.
                        grdStayIncGrid.Columns(6).Visible = False
                        grdStayIncGrid.Columns(7).Visible = True
                    Else
                        grdStayIncGrid.Columns(6).Visible = True
                        grdStayIncGrid.Columns(7).Visible = False
                    End If
                Else
                    grdStayIncGrid.DataSource = Nothing
                    grdStayIncGrid.DataBind()
                    _GenFun.RunScript(Me, "$('#infodiv').show();", True)
                End If
            Else
                ' With no assessments at all, the grid is not rebound here and keeps whatever it
                ' showed before.
                _GenFun.RunScript(Me, "$('#infodiv').show();", True)
                Exit Sub
            End If
        Catch ex As Exception
            ' Logs the method name, message and raw URL; the user sees only a generic error.
            _GenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _GenFun.RunScript(Me, "ShowError('Error','Something Wrong Happens ')", True)
        End Try
    End Sub

    Protected Sub grdStayIncGrid_RowCommand(sender As Object, e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles grdStayIncGrid.RowCommand
        If e.CommandName = "NewAss" Then
            ' The row's trimmed CommandArgument becomes PAssNo, and the target page is opened with
            ' Mode=E and NewAss=N.
            Response.Redirect("Assessment.aspx?PAssNo=" + e.CommandArgument.ToString().Trim() + "&Mode=E&NewAss=N")
        End If
    End Sub


    Protected Sub rdoCash_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdoCash.CheckedChanged
        ' The label explains the cash basis before the list is rebuilt.
        lblData.Text = "Based on probable no. of days in hospital by doctor"
        Call LoadStayIncreaseList("CA")
    End Sub

    Protected Sub rdoCrInsu_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdoCrInsu.CheckedChanged
        ' The label explains the corporate or insurance basis before the list is rebuilt in
        ' non-cash mode.
        lblData.Text = "Based on probable no. of days in hospital by corporate or insurance approval days"
        Call LoadStayIncreaseList("CR")
    End Sub
End Class
