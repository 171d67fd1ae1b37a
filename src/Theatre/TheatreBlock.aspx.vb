' Lets the user block a theatre table for a time range, or release an existing block, depending on
' the "Type" query value. Page_Load copies query values into hidden fields, looks up display names
' for the theatre and table codes, and loads a stored block when a block serial number is given.
' Both the save and release buttons call BlockUnblockTable, which validates the form, fills a
' TheatreBlockDTO and hands it to TheaterBLL. The hidden serial number, not the button pressed,
' decides whether the request is sent as a new block or as a change to an existing one. All
' outcomes reach the user through client-side ShowError script calls.
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core

Partial Class Theatre_TheatreBlock
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' One helper instance is shared by every method here for the session check, script injection,
    ''' date conversion and logging.
    ''' </summary>
    Private _genFun As New GenFunction
#Region " Page Init & PreInit"



#End Region

#Region " RaiseCallBack Events"




#End Region

#Region " Page Load"
    ''' <summary>
    ''' Load runs before the button click events, so the values set here, including those from
    ''' LoadBlockedData, are what BlockUnblockTable later reads on a postback.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            _genFun.CheckSession()
            ' "B" selects block mode and any other value selects unblock mode. When Type is
            ' absent, neither branch runs and the controls keep their markup defaults.
            If Not IsNothing(Request("Type")) Then
                If Request("Type").Trim() = "B" Then
                    _genFun.RunScript(Me, "$('#btnRelease').hide();", True)
                    lblCaption.InnerText = "Block"
                    tdreleaseremarks.Visible = False
                    txtToDt.Disabled = False
                    ' In block mode the start time is meant to come from the "time" query value,
                    ' so only the end time can be edited.
                    txtFromDt.Disabled = True

                Else
                    _genFun.RunScript(Me, "$('#btnRelease').show();", True)
                    _genFun.RunScript(Me, "$('#btSave').hide();", True)
                    lblCaption.InnerText = "Unblock"

                    ' In unblock mode every block detail is fixed, and only the release remarks
                    ' are left open for input.
                    txtFromDt.Attributes.Add("readonly", "true")
                    txtToDt.Attributes.Add("readonly", "true")
                    txtBlkRemarks.Attributes.Add("readonly", "true")

                    txtTheatre.Attributes.Add("readonly", "true")
                    txtTable.Attributes.Add("readonly", "true")

                    tdreleaseremarks.Visible = True
                    tdreleaseremarks.Focus()

                    txtToDt.Disabled = True
                    txtFromDt.Disabled = True

                End If
            End If
            ' Each query value is copied only when it is present and not blank, so a missing
            ' parameter leaves the hidden field's current value in place.
            If IsNothing(Request("tbl")) = False AndAlso Request("tbl").Trim().Length > 0 Then
                hidTable.Value = Request("tbl").Trim()
            End If
            If IsNothing(Request("thtr")) = False AndAlso Request("thtr").Trim().Length > 0 Then
                hidTheatre.Value = Request("thtr").Trim()
            End If

            If IsNothing(Request("time")) = False AndAlso Request("time").Trim().Length > 0 Then
                txtFromDt.Value = Request("time")
            End If
            If IsNothing(Request("Blkslno")) = False AndAlso Request("Blkslno").Trim().Length > 0 Then
                hidBkSlno.Value = Request("Blkslno").Trim()
            End If

            ' Loads the tables for the current theatre and filters them by code. Single quotes are
            ' doubled so the code stays a valid DataTable.Select literal; for example O'1 becomes
            ' 'O''1'. Only the first match is used, and no match leaves the textbox unchanged.
            If hidTable.Value.Trim().Length > 0 Then
                Dim dt As DataTable = New TheaterBLL().GetTheatreTableDetails("", hidTheatre.Value.Trim())
                Dim dr() As DataRow
                dr = dt.Select("[OT_CODE]='" & hidTable.Value.Trim().Replace("'", "''") & "'")
                If dr.Count > 0 Then

                    txtTable.Value = dr(0)("OTC_DESC").ToString().Trim()
                End If
            End If

            ' Same lookup as for the table, but over the full theatre list and keyed on TH_CODE.
            If hidTheatre.Value.Trim().Length > 0 Then
                Dim dt As DataTable = New TheaterBLL().GetTheatreDetails("")
                Dim dr() As DataRow
                dr = dt.Select("[TH_CODE]='" & hidTheatre.Value.Trim().Replace("'", "''") & "'")
                If dr.Count > 0 Then
                    txtTheatre.Value = dr(0)("THC_DESC").ToString().Trim()
                End If
            End If

            ' A serial number means an existing block. Its stored values overwrite the theatre,
            ' table, dates and remarks set above.
            If (hidBkSlno.Value.Trim.Length > 0) Then
                LoadBlockedData(hidBkSlno.Value.Trim)
            End If



            ' Date pickers are set up again by script on every postback.
            If (Me.IsPostBack) Then

                _genFun.RunScript(Me, "SetDatePicker();", False)

            End If
        Catch ex As Exception
            ' The exception is logged with the method name and raw URL, while the user only sees a
            ' generic message.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Something went wrong');", False)
        End Try
    End Sub
#End Region

#Region " Private/Procted Methods"
    ''' <summary>
    ''' Does nothing unless ValidatePage passes. Builds the DTO from the hidden codes and form
    ''' fields, then sends both block and release remarks whatever the mode.
    ''' </summary>
    Private Sub BlockUnblockTable()
        If ValidatePage() = True Then
            Try

                Dim theatreBlockDTO As New TheatreBlockDTO
                theatreBlockDTO.ThCode = hidTheatre.Value.Trim()
                theatreBlockDTO.TabCode = hidTable.Value.Trim()
                theatreBlockDTO.BkRemarks = txtBlkRemarks.Value.Trim()
                theatreBlockDTO.RelRemarks = txtReleaseRemarks.Value.Trim()
                ' The dates are parsed again into the DTO using the same day/month/year, 12-hour
                ' AM/PM pattern that ValidatePage has already checked.
                _genFun.ConvertToDate(txtFromDt.Value, theatreBlockDTO.BkFrom, "dd/MM/yyyy hh:mm tt")
                _genFun.ConvertToDate(txtToDt.Value, theatreBlockDTO.BkTo, "dd/MM/yyyy hh:mm tt")

                ' A non-empty serial sends mode "E" for an existing block. An empty one sends mode
                ' "N" with a blank serial for a new block.
                If hidBkSlno.Value.Trim().Length > 0 Then
                    theatreBlockDTO.BkSlno = hidBkSlno.Value.Trim()
                    theatreBlockDTO.Mode = "E"
                Else
                    theatreBlockDTO.BkSlno = ""
                    theatreBlockDTO.Mode = "N"
                End If
                ' Reads session values directly. If either is missing, ToString throws, and the
                ' catch below shows the generic error.
                theatreBlockDTO.MultiHospitalCode = Session("HoCode").ToString().Trim()
                theatreBlockDTO.UserCode = Session("UserCode").ToString().Trim()

                Dim result As Object
                result = New TheaterBLL().BlockUnblockTable(theatreBlockDTO)
                ' The business layer returns a Boolean for success or failure. Any other value is
                ' treated as message text and shown as a warning, encoded for the script string.
                If TypeOf result Is Boolean Then
                    If CBool(result) = True Then
                        ' The success message is chosen by mode, so "N" reports blocking and "E"
                        ' reports unblocking.
                        If theatreBlockDTO.Mode = "N" Then
                            _genFun.RunScript(Me, "ShowError('Info','Table blocked successfully'); $('#CloseButton').trigger('click');", False)
                        Else
                            _genFun.RunScript(Me, "ShowError('Info','Table unblocked successfully'); $('#CloseButton').trigger('click');", False)
                        End If


                    Else
                        If theatreBlockDTO.Mode = "N" Then
                            _genFun.RunScript(Me, "ShowError('Error','Unable to block table');", False)
                        Else
                            _genFun.RunScript(Me, "ShowError('Error','Unable to unblock table');", False)
                        End If

                    End If
                Else
                    _genFun.RunScript(Me, "ShowError('Warning','" & HttpUtility.JavaScriptStringEncode(result.ToString()) & "');", False)

                End If

            Catch ex As Exception
                _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
                _genFun.RunScript(Me, "ShowError('Error','Something went wrong');", False)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, which shows one warning and
    ''' usually focuses the field at fault. The required remarks depend on mode: a new block needs
    ''' block remarks, and an existing one needs release remarks. Apostrophes are removed before the
    ''' length test, so remarks made only of quotes count as empty. Equal times pass; for example,
    ''' 10:00 AM to 10:00 AM is accepted, while 11:00 AM to 10:00 AM is rejected.
    ''' </summary>
    Private Function ValidatePage() As Boolean
        If hidTable.Value.Trim().Length = 0 Then
            _genFun.RunScript(Me, "ShowError('Warning','Table should not be empty');", False)
            Return False
        End If

        If hidTheatre.Value.Trim().Length = 0 Then
            _genFun.RunScript(Me, "ShowError('Warning','Theatre should not be empty');", False)
            Return False
        End If

        If txtFromDt.Value.Trim().Length = 0 Then
            txtFromDt.Focus()
            _genFun.RunScript(Me, "ShowError('Warning','Select from time');", False)
            Return False
        End If

        If txtToDt.Value.Trim().Length = 0 Then
            txtToDt.Focus()
            _genFun.RunScript(Me, "ShowError('Warning','Select to time');", False)
            Return False
        End If

        If hidBkSlno.Value.Trim().Length = 0 Then
            If txtBlkRemarks.Value.Replace("'", "").Trim().Length = 0 Then
                txtBlkRemarks.Focus()
                _genFun.RunScript(Me, "ShowError('Warning','Enter block remarks');", False)
                Return False
            End If
        Else
            If txtReleaseRemarks.Value.Replace("'", "").Trim().Length = 0 Then
                txtReleaseRemarks.Focus()
                _genFun.RunScript(Me, "ShowError('Warning','Enter unblock remarks');", False)
                Return False
            End If
        End If
        Dim FromDate As DateTime
        Dim ToDate As DateTime
        If _genFun.ConvertToDate(txtFromDt.Value, FromDate, "dd/MM/yyyy hh:mm tt") = False Then
            txtFromDt.Focus()
            _genFun.RunScript(Me, "ShowError('Warning','Not a valid from date');", False)
            Return False
        End If

        If _genFun.ConvertToDate(txtToDt.Value, ToDate, "dd/MM/yyyy hh:mm tt") = False Then
            txtToDt.Focus()
            _genFun.RunScript(Me, "ShowError('Warning','Not a valid to date');", False)
            Return False
        End If

        If (FromDate > ToDate) Then
            _genFun.RunScript(Me, "ShowError('Warning','To date cannot be less than from date');", False)
            txtToDt.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Fetches the block by serial and fills both the display and hidden fields from the first row
    ''' only. Any DBNull column becomes an empty string, and no rows leaves the form as it was.
    ''' Dates are written in the pattern ValidatePage parses, so the loaded values validate without
    ''' change.
    ''' </summary>
    Private Sub LoadBlockedData(ByVal Blkslno As String)
        Try


            Dim dt As DataTable = New TheaterBLL().GetBlockedTable(Blkslno)
            If Not IsNothing(dt) AndAlso dt.Rows.Count > 0 Then
                txtTheatre.Value = If(Not IsDBNull(dt.Rows(0)("THC_DESC")), dt.Rows(0)("THC_DESC").ToString().Trim(), "")
                txtTable.Value = If(Not IsDBNull(dt.Rows(0)("OTC_DESC")), dt.Rows(0)("OTC_DESC").ToString().Trim(), "")

                hidTheatre.Value = If(Not IsDBNull(dt.Rows(0)("TH_CODE")), dt.Rows(0)("TH_CODE").ToString().Trim(), "")
                hidTable.Value = If(Not IsDBNull(dt.Rows(0)("OT_CODE")), dt.Rows(0)("OT_CODE").ToString().Trim(), "")


                txtFromDt.Value = If(Not IsDBNull(dt.Rows(0)("BLK_FROM")), _genFun.GetDateString(CDate(dt.Rows(0)("BLK_FROM")), "dd/MM/yyyy hh:mm tt"), "")
                txtToDt.Value = If(Not IsDBNull(dt.Rows(0)("BLK_TO")), _genFun.GetDateString(CDate(dt.Rows(0)("BLK_TO")), "dd/MM/yyyy hh:mm tt"), "")

                txtBlkRemarks.Value = If(Not IsDBNull(dt.Rows(0)("BLC_BLOCKREMARKS")), dt.Rows(0)("BLC_BLOCKREMARKS").ToString().Trim(), "")

            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Something went wrong');", False)
        End Try
    End Sub
#End Region

#Region " Menu Events"

#End Region

#Region " Button Events"

    ''' <summary>
    ''' Release and save share one routine. The hidden serial decides between mode "N" and mode "E".
    ''' </summary>
    Protected Sub btnadRelease_ServerClick(sender As Object, e As EventArgs) Handles btnadRelease.ServerClick
        BlockUnblockTable()
    End Sub

    Protected Sub btadSave_ServerClick(sender As Object, e As EventArgs) Handles btadSave.ServerClick
        BlockUnblockTable()
    End Sub

#End Region

#Region " Checkbox Events"


#End Region

#Region " Grid Events"


#End Region

End Class
