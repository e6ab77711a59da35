Imports System.Web
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core


Partial Class LabResult_MicroscopyResultEntry
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Dim _genFun As New GenFunction


    ''' <summary>
    ''' Runs on every request. On the first load only, it copies the query-string keys into hidden
    ''' fields and then fills the page from them. The copy has to come before LoadPatientInfo,
    ''' LoadRepeater and LoadMasterData, because each of those reads its keys from the hidden fields
    ''' rather than from Request. On every request, postbacks included, the user's rights are
    ''' fetched again and control visibility is re-applied.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' CheckSession is called before any Session value such as UserCode or HoCode is read
        ' further down.
        _genFun.CheckSession()

        ' On a postback the query string is not read again, so the hidden fields keep whatever
        ' values the posted form carries back.
        If Not IsPostBack Then
            ' Pdsubcode is copied only when it is non-blank, so a blank value leaves hidpdcode at
            ' its markup value. BmcSlno, by contrast, is copied even when it is blank.
            If Not IsNothing(Request("Pdsubcode")) Then
                If Request("Pdsubcode").Trim.Length > 0 Then
                    hidpdcode.Value = Request("Pdsubcode").ToString.Trim
                End If
            End If

            If Not IsNothing(Request("BmcSlno")) Then
                hidbmcslno.Value = Request("BmcSlno").ToString.Trim
            End If

            If Not IsNothing(Request("bmcCnt")) Then
                If Request("bmcCnt").Trim.Length > 0 Then
                    hidbmccnt.Value = Request("bmcCnt").ToString.Trim
                End If
            End If


            ' VIP and VVIP both pre-tick the hide-result box, and each shows its own banner. Any
            ' other Ptype leaves all three controls as they are. LoadMasterData may later
            ' overwrite chkhideresult from the stored TSC_RESULTHIDE flag.
            If Not IsNothing(Request("Ptype")) Then
                If Request("Ptype").Trim.Length > 0 Then
                    If Request("Ptype") = "VIP" Or Request("Ptype") = "VVIP" Then
                        chkhideresult.Checked = True
                    End If

                    If Request("Ptype") = "VIP" Then
                        divvip.Style("display") = "block"
                    End If

                    If Request("Ptype") = "VVIP" Then
                        divvvip.Style("display") = "block"
                    End If
                End If
            End If

            ' All three date boxes default to today. They use the same formats that
            ' SaveMicroscopyResultEntry passes to ConvertToDate, so the parse and the display stay
            ' in step.
            txtdateofcollection.Value = System.DateTime.Now.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ' The value is built from DateTime.Now.Date, which has no time part, so this box
            ' always starts with the day followed by 12:00 AM.
            txtCdaterec.Value = System.DateTime.Now.Date.ToString("dd/MM/yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
            txtPDaterec.Value = System.DateTime.Now.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            ' This needs the hidden keys set above. If no patient row comes back, the header
            ' fields simply stay blank.
            LoadPatientInfo()

            'Default Labtechnician to be set
            Dim LTBLL As New LabResultBLL
            ' Only the first row is used. It fills both the hidden code, which ValidatePage
            ' requires, and the visible technician name. LoadMasterData can later replace both
            ' with the technician stored on the saved record.
            Dim dtLT As DataTable = LTBLL.GetDefaultLabTechnician(Session("UserCode").ToString)
            If Not IsNothing(dtLT) Then
                If dtLT.Rows.Count > 0 Then
                    hidlabtechcode.Value = dtLT.Rows(0).Item("LT_CODE").ToString
                    txtlabtech.Value = dtLT.Rows(0).Item("LTC_DESC").ToString
                End If
            End If


            'Lab Paramter Setting
            Dim dtoLabParam As New LABParameterSettingDTO
            Dim objLabDomain As New LabResultBLL
            ' The lab parameter settings are looked up by the hospital and lab codes held in
            ' Session.
            dtoLabParam = objLabDomain.GetLabParameter(Session("HoCode"), Session("LbCode"))

            ' The worklist panel is shown only for "Y". Every other value, including an unset one,
            ' hides it.
            Dim WorkAllocationReq As Char = dtoLabParam.WorkListRequired
            If WorkAllocationReq = "Y" Then
                DivworkList.Visible = True
            Else
                DivworkList.Visible = False
            End If

            ' The opposite rule applies here: only "N" hides the sample and elapse panels, and any
            ' other value shows them.
            Dim SpecimenCollReq As Char = dtoLabParam.SCRequired
            If SpecimenCollReq = "N" Then
                DivSample.Visible = False
                DivElapse.Visible = False
            Else
                DivSample.Visible = True
                DivElapse.Visible = True
            End If

            ' LoadRepeater binds the antibiotic list. LoadMasterData then runs last so that stored
            ' values overwrite the defaults set above, including the dates and the technician.
            LoadRepeater()
            LoadMasterData()
        Else
            ' On each postback the DrawPickers client function is queued again through RunScript.
            _genFun.RunScript(Me, "DrawPickers();", False)
        End If

        Dim dtRights As DataTable
        ' The menu rights are fetched on every request. When the table has rows, a right counts as
        ' granted if at least one row carries its CMENU_UNIQUEID.
        dtRights = New MenuBLL().GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "LR", "S", "")


        If Not IsNothing(dtRights) Then
            If dtRights.Rows.Count > 0 Then


                ' The rights table is kept in ViewState so that btnPrint_ServerClick can reuse it
                ' without querying again. It is stored only when the table has rows.
                Me.ViewState("Rights") = dtRights
                Dim iCheck As Integer
                Dim iCheck2 As Integer
                Dim iCheck3 As Integer

                iCheck = dtRights.Select("[CMENU_UNIQUEID]='PROVI_RESULTMARK_INENTRY'").Count
                If iCheck > 0 Then

                    ' The checkbox is shown or hidden through CSS display only. A hidden checkbox
                    ' stays on the page, and its Checked state is still read by
                    ' SaveMicroscopyResultEntry.
                    chkprovisionalresult.Style.Add("display", "inline-block")
                    lblprovisional.Style.Add("display", "inline")

                Else

                    chkprovisionalresult.Style.Add("display", "none")
                    lblprovisional.Style.Add("display", "none")

                End If

                ' Without ALLOW_LABTECH_CHANGE the technician box is disabled, so the default or
                ' stored technician cannot be changed from the page.
                iCheck2 = dtRights.Select("[CMENU_UNIQUEID]='ALLOW_LABTECH_CHANGE'").Count
                If iCheck2 > 0 Then

                    txtlabtech.Disabled = False

                Else

                    txtlabtech.Disabled = True

                End If


                ' DIRCT_APRO_MICROBIO_ENTRY controls whether the direct-approve checkbox and its
                ' label are displayed.
                iCheck3 = dtRights.Select("[CMENU_UNIQUEID]='DIRCT_APRO_MICROBIO_ENTRY'").Count
                If iCheck3 > 0 Then

                    chkapproveresult.Style.Add("display", "inline-block")
                    lblApprove.Style.Add("display", "inline")

                Else

                    chkapproveresult.Style.Add("display", "none")
                    lblApprove.Style.Add("display", "none")

                End If


            Else

                ' When the rights table is empty, these three controls are disabled rather than
                ' hidden. When the table is Nothing, none of them is touched and each keeps its
                ' markup state.
                txtlabtech.Disabled = True
                chkprovisionalresult.Disabled = True
                chkapproveresult.Disabled = True

            End If
        End If

    End Sub


    ''' <summary>
    ''' Fills the read-only patient header from the first row that matches the three hidden keys.
    ''' Nothing is written when the table is Nothing or has no rows.
    ''' </summary>
    Private Sub LoadPatientInfo()
        Dim BLLLabEntry As New LabResultBLL
        Dim dtma As DataTable
        dtma = BLLLabEntry.GetPatientInfoForResEntStl(hidbmcslno.Value, hidpdcode.Value, hidbmccnt.Value)

        If Not IsNothing(dtma) Then
            If dtma.Rows.Count > 0 Then
                Dim P_name As String
                Dim Sample_No As String

                Dim Ptn_sex As String
                Dim Doc_name, PtAge As String

                P_name = ""

                DivBillNo.InnerText = IIf(Not IsDBNull(dtma.Rows(0).Item("BM_NO")), dtma.Rows(0).Item("BM_NO").ToString.Trim, "")
                DivBillDate.InnerText = IIf(Not IsDBNull(dtma.Rows(0).Item("BMD_DATE")), _genFun.GetDateString(dtma.Rows(0).Item("BMD_DATE"), "dd/MM/yyyy"), "")

                DivPatientNo.InnerText = IIf(Not IsDBNull(dtma.Rows(0).Item("PT_NO")), dtma.Rows(0).Item("PT_NO").ToString.Trim, "")
                ' The alias gets a trailing dot and is joined to the name with a space. An alias
                ' "Mr" and a name "Kumar" give "Mr. Kumar". With no alias the result still starts
                ' with the space.
                P_name = IIf(Not IsDBNull(dtma.Rows(0).Item("SAC_ALIAS")), dtma.Rows(0).Item("SAC_ALIAS").ToString.Trim & ".", "") & " " & IIf(Not IsDBNull(dtma.Rows(0).Item("PTC_NAME")), dtma.Rows(0).Item("PTC_NAME").ToString.Trim, "")


                ' "I" and "O" set both the legend class and the text. Any other code leaves
                ' DivpatType unchanged.
                If Not IsDBNull(dtma.Rows(0).Item("BMC_IPOP")) AndAlso dtma.Rows(0).Item("BMC_IPOP").Trim.Length > 0 Then
                    Select Case dtma.Rows(0).Item("BMC_IPOP").Trim

                        Case "I"
                            DivpatType.Attributes.Add("class", "IP Legend")
                            DivpatType.InnerText = "IP"

                        Case "O"
                            DivpatType.Attributes.Add("class", "OP Legend")
                            DivpatType.InnerText = "OP"

                    End Select
                End If


                ' Blank or unrecognised sex codes fall through to "Other", the same text that "O"
                ' produces.
                Dim sex_value As String = dtma.Rows(0).Item("PTC_SEX").ToString.Trim
                Select Case sex_value
                    Case "M"
                        Ptn_sex = "Male"

                    Case "F"
                        Ptn_sex = "Female"
                    Case "T"
                        Ptn_sex = "Transgender"
                    Case "O"
                        Ptn_sex = "Other"
                    Case Else
                        Ptn_sex = "Other"
                End Select

                PtAge = ""


                Doc_name = IIf(Not IsDBNull(dtma.Rows(0).Item("DOC_NAME")), dtma.Rows(0).Item("DOC_NAME").ToString.Trim, "")
                DivDocName.InnerText = Doc_name

                Sample_No = IIf(Not IsDBNull(dtma.Rows(0).Item("SMC_SLNO")), dtma.Rows(0).Item("SMC_SLNO").ToString.Trim, "")
                DivSampleNo.InnerText = Sample_No


                Dim collection_Time As String = IIf(Not IsDBNull(dtma.Rows(0).Item("Elapsetime")), dtma.Rows(0).Item("Elapsetime").ToString.Trim, "")
                DivSampleTime.InnerText = collection_Time

                ' Null elapsed or duration values count as 0, and a duration of 0 or less disables
                ' the colouring. For example, with a duration of 60: an elapsed value of 70 turns
                ' red; 30 turns yellow, since 30*2 >= 60; 20 stays uncoloured, since 40 < 60.
                Dim sTime As Integer = IIf(Not IsDBNull(dtma.Rows(0).Item("ActElapsetime")), dtma.Rows(0).Item("ActElapsetime"), 0)
                Dim pdnDuration As Integer = IIf(Not IsDBNull(dtma.Rows(0).Item("Pdn_Duration")), dtma.Rows(0).Item("Pdn_Duration"), 0)
                If (pdnDuration > 0) Then
                    If (pdnDuration < sTime) Then
                        DivSampleTime.Style.Add("background-color", "red")
                    ElseIf ((sTime * 2) >= pdnDuration) Then
                        DivSampleTime.Style.Add("background-color", "yellow")
                    End If
                End If

                Dim WorkListNo As String = IIf(Not IsDBNull(dtma.Rows(0).Item("TSC_WORKLISTNO")), dtma.Rows(0).Item("TSC_WORKLISTNO"), "")
                DivworkListNo.InnerText = WorkListNo

                ' The age is built only from its non-zero parts. Year 2, month 0 and day 5 give "2
                ' Y 5 D". With sex M, the header then shows "Male/2 Y 5 D". All-zero parts leave
                ' just "Male/".
                If Not IsDBNull(dtma.Rows(0).Item("PTN_YEARAGE")) AndAlso dtma.Rows(0).Item("PTN_YEARAGE") > 0 Then
                    PtAge = PtAge & dtma.Rows(0).Item("PTN_YEARAGE").ToString & " Y "
                End If

                If Not IsDBNull(dtma.Rows(0).Item("PTN_MONTHAGE")) AndAlso dtma.Rows(0).Item("PTN_MONTHAGE") > 0 Then
                    PtAge = PtAge & dtma.Rows(0).Item("PTN_MONTHAGE").ToString & " M "
                End If

                If Not IsDBNull(dtma.Rows(0).Item("PTN_dAYAGE")) AndAlso dtma.Rows(0).Item("PTN_dAYAGE") > 0 Then
                    PtAge = PtAge & dtma.Rows(0).Item("PTN_dAYAGE").ToString & " D"
                End If

                lblProcedure.InnerHtml = IIf(Not IsDBNull(dtma.Rows(0).Item("MAINPROCEDURE")), dtma.Rows(0).Item("MAINPROCEDURE").ToString.Trim, "")

                DivPatientName.InnerText = P_name
                DivPtAge.InnerText = Ptn_sex & "/" & PtAge


                Dim objHbll As New HospitalBLL()
                Dim dtoHospital As HospitalDto

                ' The hospital name is taken from the first record that Retrieve returns for a
                ' new, empty Criteria.
                dtoHospital = objHbll.Retrieve(New Criteria)(0)
                DivHospitalName.InnerText = dtoHospital.HospitalName

            End If
        End If

    End Sub

    ''' <summary>
    ''' Binds the antibiotics already stored for this bill. When there are none, or the result is
    ''' Nothing, it binds an empty table with the same six columns that RptItemDetails_ItemCommand
    ''' rebuilds. This way the repeater's footer, which holds the entry inputs, is still rendered.
    ''' </summary>
    Private Sub LoadRepeater()
        Dim TblAntibiotics As New DataTable
        'Preparing table for save
        TblAntibiotics.Columns.Add("AntbioticsName")
        TblAntibiotics.Columns.Add("AntbioticsCode")
        TblAntibiotics.Columns.Add("Doze")
        TblAntibiotics.Columns.Add("Duration")
        TblAntibiotics.Columns.Add("Saved")
        TblAntibiotics.Columns.Add("Removed")

        Dim dTableAnt As DataTable
        dTableAnt = New LabResultBLL().GetAntibioticsForResult(hidbmcslno.Value, hidbmccnt.Value, hidpdcode.Value, "N"c)
        If Not IsNothing(dTableAnt) Then
            If dTableAnt.Rows.Count > 0 Then
                RptItemDetails.DataSource = dTableAnt
                RptItemDetails.DataBind()
            Else
                RptItemDetails.DataSource = TblAntibiotics
                RptItemDetails.DataBind()
            End If
        Else
            RptItemDetails.DataSource = TblAntibiotics
            RptItemDetails.DataBind()
        End If
    End Sub

    ''' <summary>
    ''' The antibiotic list is never kept server-side. Each command rebuilds it from the hidden
    ''' inputs of the rendered items and rebinds. The footer is always the repeater's last child
    ''' control, and its first child holds the entry inputs: name, hidden code, dose and duration.
    ''' </summary>
    Protected Sub RptItemDetails_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptItemDetails.ItemCommand
        Dim TblAntibiotics As New DataTable
        'Preparing table for save
        TblAntibiotics.Columns.Add("AntbioticsName")
        TblAntibiotics.Columns.Add("AntbioticsCode")
        TblAntibiotics.Columns.Add("Doze")
        TblAntibiotics.Columns.Add("Duration")
        TblAntibiotics.Columns.Add("Saved")
        TblAntibiotics.Columns.Add("Removed")

        Dim Rw As Integer
        Dim DR As DataRow
        Select Case e.CommandName
            Case "AddRow"
                Dim ctrl As Control = RptItemDetails.Controls(RptItemDetails.Controls.Count - 1).Controls(0)
                ' The hidden code is empty until an antibiotic has been chosen, so free text typed
                ' into the name box is rejected with a warning.
                If DirectCast(ctrl.FindControl("hidantbioticscode"), HtmlInputHidden).Value = "" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Please select a valid antibiotic');", False)
                    DirectCast(ctrl.FindControl("txtantbioticsname"), HtmlInputText).Focus()
                    Exit Sub
                Else
                    ctrl = Nothing
                End If


                'Saving to table from repeater
                With RptItemDetails
                    ' Every item is copied, including items flagged Removed that ItemDataBound has
                    ' hidden. This keeps pending removals in the list until the next save.
                    For Rw = 0 To (RptItemDetails.Items.Count - 1)
                        DR = TblAntibiotics.NewRow
                        DR.Item("AntbioticsName") = DirectCast(.Items(Rw).FindControl("hidantibioticsnames"), HtmlInputHidden).Value
                        DR.Item("AntbioticsCode") = DirectCast(.Items(Rw).FindControl("hidantibioticscodes"), HtmlInputHidden).Value
                        DR.Item("Doze") = DirectCast(.Items(Rw).FindControl("hiddoze"), HtmlInputHidden).Value
                        DR.Item("Duration") = DirectCast(.Items(Rw).FindControl("hidduration"), HtmlInputHidden).Value
                        DR.Item("Saved") = DirectCast(.Items(Rw).FindControl("hidSaved"), HtmlInputHidden).Value
                        DR.Item("Removed") = DirectCast(.Items(Rw).FindControl("hidRemoved"), HtmlInputHidden).Value
                        TblAntibiotics.Rows.Add(DR)
                    Next
                End With

                'Adding new row
                ctrl = RptItemDetails.Controls(RptItemDetails.Controls.Count - 1).Controls(0)
                ' There are three cases. First, the code is already listed and hdnMode is "E"
                ' because of an earlier EditItem: the existing row is updated in place and the
                ' mode is cleared. Second, the code is absent, or a removed entry with that code
                ' exists: a new row is started as unsaved and not removed. Third, anything else,
                ' such as re-adding a listed code outside edit mode, is reported as a duplicate.
                If TblAntibiotics.Select("AntbioticsCode='" & DirectCast(ctrl.FindControl("hidantbioticscode"), HtmlInputHidden).Value & "'").Count() <> 0 And hdnMode.Value = "E" Then
                    hdnMode.Value = ""
                    DR = TblAntibiotics.Select("AntbioticsCode='" & DirectCast(ctrl.FindControl("hidantbioticscode"), HtmlInputHidden).Value & "'").FirstOrDefault
                ElseIf TblAntibiotics.Select("AntbioticsCode='" & DirectCast(ctrl.FindControl("hidantbioticscode"), HtmlInputHidden).Value & "'").Count() = 0 Or TblAntibiotics.Select("AntbioticsCode='" & DirectCast(ctrl.FindControl("hidantbioticscode"), HtmlInputHidden).Value & "' AND Removed=1").Count() <> 0 Then
                    DR = TblAntibiotics.NewRow
                    DR.Item("Saved") = 0
                    DR.Item("Removed") = 0
                Else
                    _genFun.RunScript(Me, "ShowError('Warning','Antibiotic already added');", False)
                    DirectCast(ctrl.FindControl("txtantbioticsname"), HtmlInputText).Focus()

                    Exit Sub
                End If

                DR.Item("AntbioticsName") = DirectCast(ctrl.FindControl("txtantbioticsname"), HtmlInputText).Value
                DR.Item("AntbioticsCode") = DirectCast(ctrl.FindControl("hidantbioticscode"), HtmlInputHidden).Value
                DR.Item("Doze") = DirectCast(ctrl.FindControl("txtdoze"), HtmlInputText).Value
                DR.Item("Duration") = DirectCast(ctrl.FindControl("txtduration"), HtmlInputText).Value

                ' The same test as above decides whether to add the row. A row taken from the
                ' table in edit mode already belongs to it, so it is not added again.
                If TblAntibiotics.Select("AntbioticsCode='" & DirectCast(ctrl.FindControl("hidantbioticscode"), HtmlInputHidden).Value & "'").Count() = 0 Or TblAntibiotics.Select("AntbioticsCode='" & DirectCast(ctrl.FindControl("hidantbioticscode"), HtmlInputHidden).Value & "' AND Removed=1").Count() <> 0 Then
                    TblAntibiotics.Rows.Add(DR)
                End If

                DirectCast(ctrl.FindControl("txtantbioticsname"), HtmlInputText).Focus()
                ctrl = Nothing

                ' Rebinding recreates the footer, so the Focus call on the old footer above has no
                ' lasting target. Focus is therefore set again on the new footer below.
                TblAntibiotics.AcceptChanges()
                RptItemDetails.DataSource = TblAntibiotics
                RptItemDetails.DataBind()

                Dim ctrl1 As Control = RptItemDetails.Controls(RptItemDetails.Controls.Count - 1).Controls(0)
                DirectCast(ctrl1.FindControl("txtantbioticsname"), HtmlInputText).Focus()
                ctrl1 = Nothing

            ' Copies the matching item, found by comparing hidItemSlno with the command argument,
            ' into the footer inputs. It locks the name so the code cannot change, and sets
            ' hdnMode to "E" so the next AddRow updates that entry instead of reporting a
            ' duplicate. There is no rebind, so the list itself is unchanged.
            Case "EditItem"

                hdnMode.Value = "E"
                With RptItemDetails
                    TblAntibiotics.Clear()

                    For Rw = 0 To (RptItemDetails.Items.Count - 1)

                        If e.CommandArgument = DirectCast(.Items(Rw).FindControl("hidItemSlno"), HtmlInputHidden).Value Then

                            Dim ctrl As Control = RptItemDetails.Controls(RptItemDetails.Controls.Count - 1).Controls(0)
                            DirectCast(ctrl.FindControl("txtantbioticsname"), HtmlInputText).Value = DirectCast(RptItemDetails.Items(Rw).FindControl("hidantibioticsnames"), HtmlInputHidden).Value
                            DirectCast(ctrl.FindControl("hidantbioticscode"), HtmlInputHidden).Value = DirectCast(RptItemDetails.Items(Rw).FindControl("hidantibioticscodes"), HtmlInputHidden).Value
                            DirectCast(ctrl.FindControl("txtdoze"), HtmlInputText).Value = DirectCast(RptItemDetails.Items(Rw).FindControl("hiddoze"), HtmlInputHidden).Value.Trim
                            DirectCast(ctrl.FindControl("txtduration"), HtmlInputText).Value = DirectCast(RptItemDetails.Items(Rw).FindControl("hidduration"), HtmlInputHidden).Value
                            DirectCast(ctrl.FindControl("txtantbioticsname"), HtmlInputText).Disabled = True
                            ctrl = Nothing

                        End If
                    Next

                End With

            ' Rows not targeted are copied as they are. The targeted row is kept only if it was
            ' already saved, and it is then flagged Removed so the save can act on it. An unsaved
            ' target is simply dropped. With row 1 saved and row 2 unsaved: deleting 2 leaves only
            ' row 1, while deleting 1 keeps row 1 as Removed=1, hidden by ItemDataBound.
            Case "DeleteItem"
                With RptItemDetails
                    TblAntibiotics.Clear()
                    For Rw = 0 To (RptItemDetails.Items.Count - 1)

                        If e.CommandArgument <> DirectCast(.Items(Rw).FindControl("hidItemSlno"), HtmlInputHidden).Value Or DirectCast(.Items(Rw).FindControl("hidSaved"), HtmlInputHidden).Value = 1 Then

                            DR = TblAntibiotics.NewRow

                            DR.Item("AntbioticsName") = DirectCast(.Items(Rw).FindControl("hidantibioticsnames"), HtmlInputHidden).Value
                            DR.Item("AntbioticsCode") = DirectCast(.Items(Rw).FindControl("hidantibioticscodes"), HtmlInputHidden).Value
                            DR.Item("Doze") = DirectCast(.Items(Rw).FindControl("hiddoze"), HtmlInputHidden).Value
                            DR.Item("Duration") = DirectCast(.Items(Rw).FindControl("hidduration"), HtmlInputHidden).Value
                            DR.Item("Saved") = DirectCast(.Items(Rw).FindControl("hidSaved"), HtmlInputHidden).Value

                            If e.CommandArgument = DirectCast(.Items(Rw).FindControl("hidItemSlno"), HtmlInputHidden).Value Then
                                DR.Item("Removed") = 1
                            Else
                                DR.Item("Removed") = DirectCast(.Items(Rw).FindControl("hidRemoved"), HtmlInputHidden).Value
                            End If


                            DR.Item("Saved") = DirectCast(.Items(Rw).FindControl("hidSaved"), HtmlInputHidden).Value
                            TblAntibiotics.Rows.Add(DR)

                        End If

                    Next

                    TblAntibiotics.AcceptChanges()
                    RptItemDetails.DataSource = TblAntibiotics
                    RptItemDetails.DataBind()

                End With

            ' Empties only the footer inputs. There is no rebind, hdnMode is left as it was, and
            ' the name box's Disabled state is not reset.
            Case "ClearItem"
                Dim ctrl As Control = RptItemDetails.Controls(RptItemDetails.Controls.Count - 1).Controls(0)
                DirectCast(ctrl.FindControl("txtantbioticsname"), HtmlInputText).Value = String.Empty
                DirectCast(ctrl.FindControl("hidantbioticscode"), HtmlInputHidden).Value = String.Empty
                DirectCast(ctrl.FindControl("txtdoze"), HtmlInputText).Value = String.Empty
                DirectCast(ctrl.FindControl("txtduration"), HtmlInputText).Value = String.Empty

                ctrl = Nothing

        End Select
    End Sub


    ''' <summary>
    ''' Data items whose hidRemoved is 1 are made invisible, while header and footer items are never
    ''' hidden. Invisible items remain in RptItemDetails.Items, so the save loop still sends them.
    ''' </summary>
    Protected Sub RptItemDetails_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles RptItemDetails.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If DirectCast(e.Item.FindControl("hidRemoved"), HtmlInputHidden).Value = 1 Then
                e.Item.Visible = False
            End If
        End If
    End Sub


    Protected Sub btnTempSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTempSave.ServerClick
        SaveMicroscopyResultEntry()
    End Sub


    ''' <summary>
    ''' Runs only when ValidatePage passes. It builds a MicroscopyResult from the form, the session
    ''' and every repeater item, hands it to LabResultBLL, and reports the status it gets back.
    ''' After a successful save, LoadMasterData and LoadRepeater reload the stored record, which
    ''' also fills hidMicroSlno so later saves run in Edit mode.
    ''' </summary>
    Private Sub SaveMicroscopyResultEntry()


        If ValidatePage() = True Then

            Dim ResultEntry As New MicroscopyResult

            'Assign Data
            With ResultEntry

                .BillNo = hidbmcslno.Value
                .BmcCnt = hidbmccnt.Value
                .PdCode = hidpdcode.Value
                .Site = txtsite.Value
                .SpecimenCode = hidspeccode.Value
                .EntryDone = hidlabtechcode.Value
                .ClinicalData = txtclinicaldata.Value
                .ProvisionalDiagnosis = txtprovisionaldiagnosis.Value
                .PreliminaryReport = txtprovisionalreport.Value
                .FinalReport = txtfinalreport.Value
                .LabNo = txtlabno.Value
                .Opinion = txtopinion.Value
                .MultiHospitalCode = Session("HoCode").ToString
                .UserCode = Session("UserCode").ToString
                .OuCode = Session("OutletCode").ToString

                ' hidMicroSlno is filled by LoadMasterData from MRC_SLNO. It is non-empty exactly
                ' when a stored record was loaded, and that switches the mode from Save to Edit.
                If Not hidMicroSlno.Value = "" Then
                    .Slno = hidMicroSlno.Value
                    .Mode = "Edit"
                Else
                    .Mode = "Save"
                End If

                ' These formats must match the ones Page_Load and LoadMasterData use when writing
                ' the boxes, or the parse will not line up with the displayed text.
                _genFun.ConvertToDate(txtdateofcollection.Value, .ReceivedDate, "dd/MM/yyyy")
                _genFun.ConvertToDate(txtCdaterec.Value, .ClinicalReceivedDate, "dd/MM/yyyy hh:mm tt")
                _genFun.ConvertToDate(txtPDaterec.Value, .ProvisionalReceivedDate, "dd/MM/yyyy")

                Dim i As Integer
                Dim objAntiB As Antibiotics

                ' Every item is sent, including hidden removed ones. The Saved and Removed flags
                ' are what distinguish a new, kept or deleted antibiotic.
                For i = 0 To (RptItemDetails.Items.Count - 1)
                    objAntiB = New Antibiotics

                    With RptItemDetails
                        objAntiB.AntibioticCode = DirectCast(.Items(i).FindControl("hidantibioticscodes"), HtmlInputHidden).Value
                        objAntiB.Doze = DirectCast(.Items(i).FindControl("hiddoze"), HtmlInputHidden).Value
                        objAntiB.Duration = DirectCast(.Items(i).FindControl("hidduration"), HtmlInputHidden).Value
                        ' A hidden value of "0" maps to False, and any other value maps to True.
                        objAntiB.Saved = IIf(DirectCast(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value = 0, False, True)
                        objAntiB.Removed = IIf(DirectCast(.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value = 0, False, True)
                    End With

                    ResultEntry.ListOfAntibiotics.Add(objAntiB)
                Next


                If (chkhideresult.Checked = True) Then
                    .HideResult = "Y"
                Else
                    .HideResult = "N"
                End If

                ' If both boxes are ticked, provisional wins. The codes are P for provisional, Y
                ' for approved and N for neither, and LoadMasterData reads the same codes back
                ' from TSC_CHECKED.
                If (chkprovisionalresult.Checked = True) Then
                    .ProvisionalResult = "P"
                ElseIf (chkapproveresult.Checked = True) Then
                    .ProvisionalResult = "Y"
                Else
                    .ProvisionalResult = "N"
                End If

            End With


            'Saving Data
            Dim dtResult As New MicroscopyResult
            Dim objLabDBll As New LabResultBLL

            dtResult = objLabDBll.SaveMicroscopyResultEntry(ResultEntry)

            ' "T" means saved. "C" means the result is already verified, and ReturnRemark is
            ' placed inside the warning text. Any other status shows a generic error.
            If dtResult.ReturnStatus = "T" Then
                _genFun.RunScript(Me, "ShowError('Info','Data saved successfully');", False)
                LoadMasterData()
                LoadRepeater()

            ElseIf dtResult.ReturnStatus = "C" Then
                _genFun.RunScript(Me, "ShowError('Warning','Cannot save the result, " & dtResult.ReturnRemark & " is already verified ');", True)

            Else
                _genFun.RunScript(Me, "ShowError('Warning','There is an error')", False)
            End If
        End If
    End Sub


    ''' <summary>
    ''' The only check is that a technician code is present. This code comes either from the default
    ''' technician or from MRC_DONE.
    ''' </summary>
    Private Function ValidatePage() As Boolean
        If hidlabtechcode.Value = "" Then
            _genFun.RunScript(Me, "ShowError('Warning','Please select a valid technician')", False)
            Return (False)
        End If

        Return (True)
    End Function


    ''' <summary>
    ''' Loads the stored result for the current keys and overwrites the form from its first row.
    ''' When no row exists, the Page_Load defaults stay in place. Null date columns blank their
    ''' boxes, which replaces today's default.
    ''' </summary>
    Private Sub LoadMasterData()
        Dim objLabDBll As New LabResultBLL
        Dim dtResult As DataTable
        dtResult = objLabDBll.GetMicroscopyMaster(hidbmcslno.Value, hidbmccnt.Value, hidpdcode.Value, "N"c)
        If Not IsNothing(dtResult) Then
            If dtResult.Rows.Count > 0 Then
                txtlabno.Value = IIf(Not IsDBNull(dtResult.Rows(0).Item("mrc_labno")), dtResult.Rows(0).Item("mrc_labno"), "")
                txtprovisionalreport.Value = IIf(Not IsDBNull(dtResult.Rows(0).Item("MRC_PRELIMINARY")), dtResult.Rows(0).Item("MRC_PRELIMINARY"), "")
                txtprovisionaldiagnosis.Value = IIf(Not IsDBNull(dtResult.Rows(0).Item("MRC_DIAGNOSIS")), dtResult.Rows(0).Item("MRC_DIAGNOSIS"), "")

                If Not IsDBNull(dtResult.Rows(0).Item("PRELIMINARY_DATE")) Then
                    txtCdaterec.Value = _genFun.GetDateString(dtResult.Rows(0).Item("PRELIMINARY_DATE"), "dd/MM/yyyy hh:mm tt")
                Else
                    txtCdaterec.Value = ""
                End If

                If Not IsDBNull(dtResult.Rows(0).Item("mrd_colldate")) Then
                    txtdateofcollection.Value = _genFun.GetDateString(dtResult.Rows(0).Item("mrd_colldate"), "dd/MM/yyyy")
                Else
                    txtdateofcollection.Value = ""
                End If

                If Not IsDBNull(dtResult.Rows(0).Item("MRD_RECEIPT")) Then
                    txtPDaterec.Value = _genFun.GetDateString(dtResult.Rows(0).Item("MRD_RECEIPT"), "dd/MM/yyyy")
                Else
                    txtPDaterec.Value = ""
                End If

                txtclinicaldata.Value = IIf(Not IsDBNull(dtResult.Rows(0).Item("CLINICAL_DETL")), dtResult.Rows(0).Item("CLINICAL_DETL"), "")

                txtfinalreport.Value = IIf(Not IsDBNull(dtResult.Rows(0).Item("MRC_REPORT")), dtResult.Rows(0).Item("MRC_REPORT"), "")
                txtopinion.Value = IIf(Not IsDBNull(dtResult.Rows(0).Item("MRC_OPINION")), dtResult.Rows(0).Item("MRC_OPINION"), "")
                txtsite.Value = IIf(Not IsDBNull(dtResult.Rows(0).Item("MRC_SITE")), dtResult.Rows(0).Item("MRC_SITE"), "")
                hidspeccode.Value = IIf(Not IsDBNull(dtResult.Rows(0).Item("SM_CODE")), dtResult.Rows(0).Item("SM_CODE"), "")

                ' A null MRC_DONE empties the technician code, so ValidatePage will block saving
                ' until a technician is chosen.
                hidlabtechcode.Value = IIf(Not IsDBNull(dtResult.Rows(0).Item("MRC_DONE")), dtResult.Rows(0).Item("MRC_DONE"), "")
                hidMicroSlno.Value = IIf(Not IsDBNull(dtResult.Rows(0).Item("MRC_SLNO")), dtResult.Rows(0).Item("MRC_SLNO"), "")


                ' The specimen name is found by filtering the full specimen list on SM_CODE. With
                ' no match, txtspecname keeps its current text.
                If Not hidspeccode.Value = "" Then
                    Dim dtSpecimen As DataTable
                    dtSpecimen = New LabResultBLL().GetSpecimens("")
                    If dtSpecimen.Rows.Count > 0 Then
                        Dim drf1() As DataRow = dtSpecimen.Select("[SM_CODE]='" + hidspeccode.Value + "'")
                        If Not IsNothing(drf1) AndAlso drf1.Count > 0 Then
                            txtspecname.Value = drf1(0).Item("SMC_DESC").ToString
                        End If
                    End If
                End If

                ' The technician name is resolved the same way, from the full technician list
                ' filtered on LT_CODE.
                If Not hidlabtechcode.Value = "" Then
                    Dim dtlbtech As DataTable
                    dtlbtech = New LabResultBLL().GetLabTechnician("", "")
                    If dtlbtech.Rows.Count > 0 Then
                        Dim drf1() As DataRow = dtlbtech.Select("[LT_CODE]='" + hidlabtechcode.Value + "'")
                        If Not IsNothing(drf1) AndAlso drf1.Count > 0 Then
                            txtlabtech.Value = drf1(0).Item("LTC_DESC").ToString
                        End If
                    End If
                End If


                If Not IsDBNull(dtResult.Rows(0).Item("TSC_RESULTHIDE")) Then

                    If dtResult.Rows(0).Item("TSC_RESULTHIDE") = "Y" Then

                        chkhideresult.Checked = True

                    Else

                        chkhideresult.Checked = False

                    End If

                End If


                ' A TSC_CHECKED value of "Y" ticks approve and leaves provisional unchanged. "P"
                ' ticks provisional and clears approve. Any other non-null value clears both.
                If Not IsDBNull(dtResult.Rows(0).Item("TSC_CHECKED")) Then

                    If dtResult.Rows(0).Item("TSC_CHECKED") = "Y" Then

                        chkapproveresult.Checked = True

                    Else

                        If dtResult.Rows(0).Item("TSC_CHECKED") = "P" Then

                            chkprovisionalresult.Checked = True

                        Else

                            chkprovisionalresult.Checked = False

                        End If

                        chkapproveresult.Checked = False

                    End If

                End If


                ' The print button is enabled only with ALLOW_TO_VIEW_HIDDEN_RESU. This runs only
                ' when a stored record exists, so without one the button keeps the state set in
                ' markup.
                Dim dtRights As DataTable
                dtRights = New MenuBLL().GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "LR", "S", "")
                If Not IsNothing(dtRights) Then
                    If dtRights.Rows.Count > 0 Then

                        Dim iIsAllowToViewHiddenResults As Integer = dtRights.Select("[CMENU_UNIQUEID]='ALLOW_TO_VIEW_HIDDEN_RESU'").Count

                        If iIsAllowToViewHiddenResults > 0 Then

                            btnPrint.Disabled = False


                        Else

                            btnPrint.Disabled = True

                        End If

                    End If
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Collects the entered P-type results for this sub code and count, keeping only the rows the
    ''' user may print. It puts them in Session("PrintData") for ResultPrintPreview.aspx and queues
    ''' the client PrintPreview call. Any exception is logged and shown as a generic warning.
    ''' </summary>
    Protected Sub btnPrint_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.ServerClick
        Dim genF As New GenFunction

        Try

            Dim dtToPrint As New DataTable
            Dim ObjBll As New LabResultBLL
            Dim dtPrint As New DataTable

            ' The sub code and count are placed inside quoted literals of the filter text, with
            ' single quotes doubled. The count is read from the query string, while the sub code
            ' comes from the hidden field.
            dtPrint = ObjBll.GetResultVerification("", System.Web.HttpContext.Current.Session("lbCode"), " and TESTRESULT.PDC_TESTREPTYPE in ('P') and testresult.TSC_PDCODESUB='" + hidpdcode.Value.Trim.Replace("'", "''") + "' and testresult.BMC_CNT='" + Replace(Request("bmcCnt"), "'", "''") + "'", System.Web.HttpContext.Current.Session("HoCode"), Request("BmcSlno"), "", False, False, False, "")

            If dtPrint.Rows.Count > 0 Then

                Dim DR As DataRow
                Dim iIsAllowToViewHiddenResults As Integer

                ' The rights come from the table that Page_Load saved in ViewState, not from a new
                ' query.
                iIsAllowToViewHiddenResults = CType(Me.ViewState("Rights"), DataTable).Select("CMENU_UNIQUEID='ALLOW_TO_VIEW_HIDDEN_RESU'").Count

                dtToPrint.Columns.Add("BmcSlno")
                dtToPrint.Columns.Add("BmcCnt")
                dtToPrint.Columns.Add("BmNo")
                dtToPrint.Columns.Add("PdCode")
                dtToPrint.Columns.Add("PdSubCode")
                dtToPrint.Columns.Add("REPTYPE")
                dtToPrint.Columns.Add("PGCODE")
                dtToPrint.Columns.Add("SMC_SLNO")

                For Each row As DataRow In dtPrint.Rows

                    DR = dtToPrint.NewRow

                    ' Rows with tsc_printed "B" are always skipped. Rows with tsc_resulthide "Y"
                    ' are added only when the user holds ALLOW_TO_VIEW_HIDDEN_RESU. All other rows
                    ' are added.
                    If Not row("tsc_printed") = "B" Then

                        If row("tsc_resulthide") = "Y" Then

                            If iIsAllowToViewHiddenResults > 0 Then
                                DR.Item("BmcSlno") = row("BMC_SLNO")
                                DR.Item("BmcCnt") = row("BMC_CNT")
                                DR.Item("BmNo") = row("bm_no")
                                DR.Item("PdCode") = row("PD_CODE")
                                DR.Item("PdSubCode") = row("TSC_PDCODESUB")
                                DR.Item("REPTYPE") = row("PDC_REPTYPE")
                                DR.Item("PGCODE") = row("pg_code")
                                DR.Item("SMC_SLNO") = row("SMC_SLNO")
                                dtToPrint.Rows.Add(DR)
                            End If


                        Else
                            DR.Item("BmcSlno") = row("BMC_SLNO")
                            DR.Item("BmcCnt") = row("BMC_CNT")
                            DR.Item("BmNo") = row("bm_no")
                            DR.Item("PdCode") = row("PD_CODE")
                            DR.Item("PdSubCode") = row("TSC_PDCODESUB")
                            DR.Item("REPTYPE") = row("PDC_REPTYPE")
                            DR.Item("PGCODE") = row("pg_code")
                            DR.Item("SMC_SLNO") = row("SMC_SLNO")
                            dtToPrint.Rows.Add(DR)

                        End If

                    End If

                Next

            Else

                genF.RunScript(Me, "ShowError('Warning','Entry completed results not found ');", True)
                Exit Sub

            End If

            Dim sPage As String = "ResultPrintPreview.aspx?Page=ResultPrint"
            ' The session value is written before the emptiness check, so a filtered-out, empty
            ' table still replaces any earlier PrintData.
            Session("PrintData") = dtToPrint

            ' The query returned rows, but filtering can leave none, namely when every row was
            ' blocked, or hidden from a user without the right.
            If dtToPrint.Rows.Count > 0 Then
                genF.RunScript(Me, "PrintPreview('" + sPage + "');", True)
            Else
                genF.RunScript(Me, "ShowError('Warning','Sorry you have no permission to view hidden or blocked results ');", True)
                Exit Sub
            End If

        Catch ex As Exception
            genF.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            genF.RunScript(Me, "ShowError('Warning','Something wrong happens');", True)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same filtering as btnPrint_ServerClick, with some differences. The rows come
    ''' from GetSelectedResultForTempPrint for the bill in the query string. The hide flag is read
    ''' from tsc_resulthideParam, the report type from PDC_TESTREPTYPE, and the rights are queried
    ''' fresh instead of taken from ViewState.
    ''' </summary>
    Protected Sub btnViewpreResult_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewpreResult.ServerClick

        Dim genF As New GenFunction
        Dim dtLabResult As DataTable

        Try

            Dim BmcSlno As String = Request("BmcSlno")
            Dim TableLabResults As New Table

            Dim dtbRights As DataTable
            dtbRights = New MenuBLL().GetUserMenuData(System.Web.HttpContext.Current.Session("HoCode"), System.Web.HttpContext.Current.Session("UserCode"), System.Web.HttpContext.Current.Session("UserName"),
                                          "LR", "S", "")

            Dim retrictionCount As Integer = 0

            retrictionCount = dtbRights.Select("CMENU_UNIQUEID='ALLOW_TO_VIEW_HIDDEN_RESU'").Count

            Dim dtToPrint As New DataTable


            dtToPrint.Columns.Add("BmcSlno")
            dtToPrint.Columns.Add("BmcCnt")
            dtToPrint.Columns.Add("BmNo")
            dtToPrint.Columns.Add("PdCode")
            dtToPrint.Columns.Add("PdSubCode")
            dtToPrint.Columns.Add("REPTYPE")
            dtToPrint.Columns.Add("PGCODE")
            dtToPrint.Columns.Add("SMC_SLNO")

            Dim DR As DataRow

            dtLabResult = New DataTable


            dtLabResult = New LabResultBLL().GetSelectedResultForTempPrint(BmcSlno)

            For Each row In dtLabResult.Rows

                DR = dtToPrint.NewRow

                ' Rows with tsc_printed "B" are always left out, and hidden rows are added only
                ' when retrictionCount is above zero.
                If Not row("tsc_printed") = "B" Then

                    If row("tsc_resulthideParam") = "Y" Then

                        If retrictionCount > 0 Then
                            DR.Item("BmcSlno") = row("BMC_SLNO")
                            DR.Item("BmcCnt") = row("BMC_CNT")
                            DR.Item("BmNo") = row("BM_NO")
                            DR.Item("PdCode") = row("pd_code")
                            DR.Item("PdSubCode") = row("TSC_PDCODESUB")
                            DR.Item("REPTYPE") = row("PDC_TESTREPTYPE")
                            DR.Item("PGCODE") = row("PG_CODE")
                            DR.Item("SMC_SLNO") = row("SMC_SLNO")
                            dtToPrint.Rows.Add(DR)
                        End If

                    Else

                        DR.Item("BmcSlno") = row("BMC_SLNO")
                        DR.Item("BmcCnt") = row("BMC_CNT")
                        DR.Item("BmNo") = row("BM_NO")
                        DR.Item("PdCode") = row("pd_code")
                        DR.Item("PdSubCode") = row("TSC_PDCODESUB")
                        DR.Item("REPTYPE") = row("PDC_TESTREPTYPE")
                        DR.Item("PGCODE") = row("PG_CODE")
                        DR.Item("SMC_SLNO") = row("SMC_SLNO")
                        dtToPrint.Rows.Add(DR)

                    End If

                End If

            Next

            If dtToPrint.Rows.Count > 0 Then
                Dim sWhereCriteria As String = ""
                Dim sReptype As String = ""

                sReptype = "P"

                ' With sReptype fixed to "P", this builds
                ' "ResultPrintPreview.aspx?Page=ResultPreview&PrintStat=N&Mode=P".
                Dim sPageUrl As String = "ResultPrintPreview.aspx?Page=ResultPreview"
                sPageUrl &= "&PrintStat=" + "N" + "&Mode=" + sReptype

                ' Unlike btnPrint_ServerClick, PrintData is replaced only when at least one row
                ' survived the filtering.
                Session("PrintData") = dtToPrint

                genF.RunScript(Me, "PrintPreview('" + sPageUrl + "');", False)
            Else
                genF.RunScript(Me, "ShowError('Warning','No result found ');", False)
                Exit Sub
            End If

        Catch ex As Exception

            ' The user sees a fixed warning, and the full exception, with the method name and the
            ' raw URL, goes to the log file.
            genF.RunScript(Me, "ShowError('Warning','Failed to load previous result ');", False)

            genF.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try

    End Sub


End Class
