Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ns_drugmarking_aspx
    Inherits Global.NS_DrugMarking
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Builds the APGAR_SCORE cell of the rptVitals2 row. The cell's only child is the literal from
    ''' __BuildControl__control172, and that literal's DataBinding handler fills in the text when
    ''' the repeater binds.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control171() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        cell.NoWrap = True
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim literal As DataBoundLiteralControl = Me.__BuildControl__control172()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control174() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, vbCrLf & "                                            ")
        literal.SetStaticString(1, vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control174
        Return literal
    End Function

    ''' <summary>
    ''' ABDOMGIRTH uses the same zero-to-blank rule as the other vitals cells. A stored 0 gives an
    ''' empty cell. Any other value goes through Val, and the resulting Double prints in the current
    ''' culture, so 82.5 shows as "82,5" where a comma is the decimal mark.
    ''' </summary>
    Public Sub __DataBind__control174(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(IIf(container.DataItem("ABDOMGIRTH") = 0, "", Val(container.DataItem("ABDOMGIRTH"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control173() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        cell.NoWrap = True
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim literal As DataBoundLiteralControl = Me.__BuildControl__control174()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control176() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, vbCrLf & "                                            ")
        literal.SetStaticString(1, vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control176
        Return literal
    End Function

    ''' <summary>
    ''' A DBNull USERNAME leaves the cell empty. Any other value is turned into text with CStr and
    ''' then proper-cased, so "ward sister" becomes "By Ward Sister". This gives the same output as
    ''' the rptVitals1 name cell.
    ''' </summary>
    Public Sub __DataBind__control176(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(If(IsDBNull(container.DataItem("USERNAME")), "", "By " & StrConv(CStr(container.DataItem("USERNAME")), VbStrConv.ProperCase)), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' This is the last cell of the rptVitals2 row. It has both align="center" and an inline
    ''' text-align: right. Browsers let the inline CSS win, so the recorder's name renders
    ''' right-aligned, unlike in the rptVitals1 row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control175() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        cell.NoWrap = True
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: right;")
        Dim literal As DataBoundLiteralControl = Me.__BuildControl__control176()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    ''' <summary>
    ''' Fills the rptVitals2 row with twelve cells in this order: date and time, an empty
    ''' left-aligned cell, ETCO2, PCO2, HCO3, CVP, PH, FHS, HC, APGAR_SCORE, ABDOMGIRTH, and the
    ''' recorder's name. Table cells line up with header columns only by position. Adding, removing
    ''' or reordering a call here moves every later value under a different heading.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control153(ByVal __ctrl As HtmlTableCellCollection)
        Dim cell1 As HtmlTableCell = Me.__BuildControl__control154()
        __ctrl.Add(cell1)
        Dim cell2 As HtmlTableCell = Me.__BuildControl__control156()
        __ctrl.Add(cell2)
        Dim cell3 As HtmlTableCell = Me.__BuildControl__control157()
        __ctrl.Add(cell3)
        Dim cell4 As HtmlTableCell = Me.__BuildControl__control159()
        __ctrl.Add(cell4)
        Dim cell5 As HtmlTableCell = Me.__BuildControl__control161()
        __ctrl.Add(cell5)
        Dim cell6 As HtmlTableCell = Me.__BuildControl__control163()
        __ctrl.Add(cell6)
        Dim cell7 As HtmlTableCell = Me.__BuildControl__control165()
        __ctrl.Add(cell7)
        Dim cell8 As HtmlTableCell = Me.__BuildControl__control167()
        __ctrl.Add(cell8)
        Dim cell9 As HtmlTableCell = Me.__BuildControl__control169()
        __ctrl.Add(cell9)
        Dim cell10 As HtmlTableCell = Me.__BuildControl__control171()
        __ctrl.Add(cell10)
        Dim cell11 As HtmlTableCell = Me.__BuildControl__control173()
        __ctrl.Add(cell11)
        Dim cell12 As HtmlTableCell = Me.__BuildControl__control175()
        __ctrl.Add(cell12)
    End Sub

    ''' <summary>
    ''' Builds the row for one rptVitals2 item. The item template calls it once per data row, so
    ''' each row gets its own new cells and binding literals.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control152() As HtmlTableRow
        Dim row As New HtmlTableRow()
        row.TemplateControl = Me
        row.ID = "trvital"
        Me.__BuildControl__control153(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Item template body for rptVitals2. Whitespace literals surround the row, so the
    ''' RepeaterItem's children are literal, row, literal. Neither the row nor its cells is a naming
    ''' container, so each cell literal's BindingContainer is the RepeaterItem itself.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control151(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim row As HtmlTableRow = Me.__BuildControl__control152()
        parser.AddParsedSubObject(row)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
    End Sub

    ''' <summary>
    ''' Footer template for rptVitals2. It writes only the closing tbody and table tags, so whatever
    ''' opens them ahead of the items must be kept in step with this text. A bound Repeater creates
    ''' its header and footer even when the source has no rows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control177(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </tbody> </table>" & vbCrLf & "                                "))
    End Sub

    ''' <summary>
    ''' Stores the repeater in the rptVitals2 field before its templates are set. Its header is
    ''' __BuildControl__control150, which adds one block of resource text. Its item template
    ''' produces the twelve-cell row, and its footer closes the table.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptVitals2() As Repeater
        Dim repeater As New Repeater()
        Me.rptVitals2 = repeater
        repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control150))
        repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control151))
        repeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control177))
        repeater.ID = "rptVitals2"
        Return repeater
    End Function

    ''' <summary>
    ''' Builds the bordered container for both vitals tables: resource text, then rptVitals1, a
    ''' whitespace literal, then rptVitals2. The container is assigned to divBlock2 so page code can
    ''' reach it. Neither repeater shows any rows until it is data bound.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivBlock2() As HtmlGenericControl
        Dim block As New HtmlGenericControl("div")
        Me.divBlock2 = block
        block.TemplateControl = Me
        block.ID = "divBlock2"
        CType(block, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
        CType(block, IAttributeAccessor).SetAttribute("style", "padding: 5px;margin-top:3px;box-sizing: border-box;")
        Dim vitals1 As Repeater
        Dim vitals2 As Repeater
        Dim parser As IParserAccessor = block
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8616, 1039, True))
        vitals1 = Me.__BuildControlrptVitals1()
        parser.AddParsedSubObject(vitals1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        vitals2 = Me.__BuildControlrptVitals2()
        parser.AddParsedSubObject(vitals2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    "))
        Return block
    End Function

    ''' <summary>
    ''' Renders a div with display:none whose only content is whitespace. Any count it shows has to
    ''' be written at run time, either through the divMedicationCount field or by client script.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivMedicationCount() As HtmlGenericControl
        Dim countDiv As New HtmlGenericControl("div")
        Me.divMedicationCount = countDiv
        countDiv.TemplateControl = Me
        countDiv.ID = "divMedicationCount"
        CType(countDiv, IAttributeAccessor).SetAttribute("style", "color: black;display:none;  ")
        Dim parser As IParserAccessor = countDiv
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return countDiv
    End Function

    ''' <summary>
    ''' ApplyStyleSheetSkin runs before the other property settings, so the explicit Text, class and
    ''' style set here take precedence over a stylesheet-theme skin. With UseSubmitBehavior False,
    ''' the button renders as type="button" and posts back through the page's __doPostBack script,
    ''' so the server Click event needs client script. The Alt+S in the label is only text, because
    ''' no AccessKey is set on this control.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtSave() As Button
        Dim saveButton As New Button()
        Me.btSave = saveButton
        saveButton.TemplateControl = Me
        saveButton.ApplyStyleSheetSkin(Me)
        saveButton.ID = "btSave"
        saveButton.Text = "Save[Alt+S]"
        CType(saveButton, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(saveButton, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px; ")
        saveButton.UseSubmitBehavior = False
        Return saveButton
    End Function

    ''' <summary>
    ''' Content template of UpdatePanelIntakeOutputEntry. Its layout, in order: the hidden refuse
    ''' and omit reason dialogs, a block of hidden fields, the patient info div, more hidden fields,
    ''' the filter area, the drug marking table, divBlock2, divMedicationCount and the save button,
    ''' with resource text in between. On an asynchronous postback from the panel, everything here
    ''' is re-rendered, hidden fields included. The hidden fields placed directly in form1 are not.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As Control)
        Dim reasonArea As HtmlTextArea
        Dim userVerify, doubleVerify, userName, password, rowId, rowIdDoubleVer, rowIdUsrVer, rowIdUserCode, rowIdDblVerifUsrCode, rowIdMarkedUser As HtmlInputHidden
        Dim omitReasonArea As HtmlTextArea
        Dim autoDrugSchedule As HtmlInputHidden
        Dim patInfo As HtmlGenericControl
        Dim pageState, dbSerialNo, row As HtmlInputHidden
        Dim filter, drugMarkingTable, block2, medicationCount As HtmlGenericControl
        Dim saveButton As Button
        Dim pageSaveState, hospitalTimeFrame, drugMarking24Hrs, datePickerFormat, showAllPatient, saveStat, verify As HtmlInputHidden
        Dim parser As IParserAccessor = __ctrl
        ' Both reason dialogs start with display:none and contain only their text areas. The
        ' wrapping divs are plain markup, not server controls, so server code can reach the text
        ' areas but not the dialogs.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div id=""divCancelReason"" title=""Drug Refused Reason"" style=""display: none; width: 92%;"">" & vbCrLf & "                "))
        reasonArea = Me.__BuildControltxtReason()
        parser.AddParsedSubObject(reasonArea)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div id=""divOmitReason"" title=""Drug Omited Reason"" style=""display: none; width: 92%;"">" & vbCrLf & "                "))
        omitReasonArea = Me.__BuildControltxtOmitReason()
        parser.AddParsedSubObject(omitReasonArea)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                 <div id=""SummaryDiv"" style=""margin-top:35px;width:100%;box-sizing:border-box;padding:2px;"">" & vbCrLf & "                    <div>" & vbCrLf & "                        "))
        pageSaveState = Me.__BuildControlhdnPageSaveState()
        parser.AddParsedSubObject(pageSaveState)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        hospitalTimeFrame = Me.__BuildControlhdnHospitalSettingTimeFrame()
        parser.AddParsedSubObject(hospitalTimeFrame)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        drugMarking24Hrs = Me.__BuildControlhdnDrugMarking24Hrs()
        parser.AddParsedSubObject(drugMarking24Hrs)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        datePickerFormat = Me.__BuildControlhdnDatePickerDateTimeFormat()
        parser.AddParsedSubObject(datePickerFormat)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        showAllPatient = Me.__BuildControlhdnShowAllPatient()
        parser.AddParsedSubObject(showAllPatient)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        saveStat = Me.__BuildControlhdnsavestat()
        parser.AddParsedSubObject(saveStat)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        verify = Me.__BuildControlhidVerify()
        parser.AddParsedSubObject(verify)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        userVerify = Me.__BuildControlhidUserVerify()
        parser.AddParsedSubObject(userVerify)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        doubleVerify = Me.__BuildControlhidDoubleVerify()
        parser.AddParsedSubObject(doubleVerify)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        userName = Me.__BuildControlhdnUserName()
        parser.AddParsedSubObject(userName)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        password = Me.__BuildControlhdnPassword()
        parser.AddParsedSubObject(password)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        rowId = Me.__BuildControlhdnRowId()
        parser.AddParsedSubObject(rowId)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        rowIdDoubleVer = Me.__BuildControlhdnRowIdDoubleVer()
        parser.AddParsedSubObject(rowIdDoubleVer)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        rowIdUsrVer = Me.__BuildControlhdnRowIdUsrVer()
        parser.AddParsedSubObject(rowIdUsrVer)
        parser.AddParsedSubObject(New LiteralControl("                       " & vbCrLf & "                        "))
        rowIdUserCode = Me.__BuildControlhdnRowIdUserCode()
        parser.AddParsedSubObject(rowIdUserCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        rowIdDblVerifUsrCode = Me.__BuildControlhdnRowIdDblVerifUsrCode()
        parser.AddParsedSubObject(rowIdDblVerifUsrCode)
        parser.AddParsedSubObject(New LiteralControl("                     " & vbCrLf & "                        "))
        rowIdMarkedUser = Me.__BuildControlhdnRowIdMarkedUser()
        parser.AddParsedSubObject(rowIdMarkedUser)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        autoDrugSchedule = Me.__BuildControlhdnAutoDrugSchedule()
        parser.AddParsedSubObject(autoDrugSchedule)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    "))
        patInfo = Me.__BuildControldiv_patInfo()
        parser.AddParsedSubObject(patInfo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""Clear"">" & vbCrLf & "                    </div>" & vbCrLf & "                   " & vbCrLf & "                    <div>" & vbCrLf & "                        "))
        pageState = Me.__BuildControlhdnPageState()
        parser.AddParsedSubObject(pageState)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        dbSerialNo = Me.__BuildControlhdnDbserialNo()
        parser.AddParsedSubObject(dbSerialNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        row = Me.__BuildControlhdnrow()
        parser.AddParsedSubObject(row)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                     "))
        filter = Me.__BuildControlFilterDiv()
        parser.AddParsedSubObject(filter)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9655, 1195, True))
        drugMarkingTable = Me.__BuildControldivDrugMarkingTable()
        parser.AddParsedSubObject(drugMarkingTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""Clear"">" & vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                    <div class=""Clear"">" & vbCrLf & "                    </div>" & vbCrLf & "                    "))
        block2 = Me.__BuildControldivBlock2()
        parser.AddParsedSubObject(block2)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10850, 3211, True))
        medicationCount = Me.__BuildControldivMedicationCount()
        parser.AddParsedSubObject(medicationCount)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14061, 362, True))
        saveButton = Me.__BuildControlbtSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14423, 736, True))
    End Sub

    ''' <summary>
    ''' The template builder calls __BuildControl__control11 later, when the panel creates its
    ''' contents, not at this call. Postbacks raised from inside the panel then refresh only this
    ''' region.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanelIntakeOutputEntry() As UpdatePanel
        Dim panel As New UpdatePanel()
        Me.UpdatePanelIntakeOutputEntry = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
        panel.ID = "UpdatePanelIntakeOutputEntry"
        Return panel
    End Function

    ''' <summary>
    ''' Part of the credential inputs placed after the update panel, outside the panel.
    ''' autocomplete="off" asks the browser not to offer stored entries for this box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtUserId() As HtmlInputText
        Dim userIdInput As New HtmlInputText()
        Me.txtUserId = userIdInput
        CType(userIdInput, IAttributeAccessor).SetAttribute("type", "text")
        userIdInput.ID = "txtUserId"
        CType(userIdInput, IAttributeAccessor).SetAttribute("style", "width:89%;")
        CType(userIdInput, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext")
        CType(userIdInput, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return userIdInput
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtPassword() As HtmlInputPassword
        Dim passwordInput As New HtmlInputPassword()
        Me.txtPassword = passwordInput
        CType(passwordInput, IAttributeAccessor).SetAttribute("type", "password")
        CType(passwordInput, IAttributeAccessor).SetAttribute("style", "width:90%;")
        passwordInput.ID = "txtPassword"
        CType(passwordInput, IAttributeAccessor).SetAttribute("class", "jumpFocusToNext")
        CType(passwordInput, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return passwordInput
    End Function

    ''' <summary>
    ''' Starts at "0". The field sits outside the update panel, so its value still posts with the
    ''' form. However, a change made on the server during an asynchronous postback from the panel is
    ''' not sent back to the browser.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidHasUser() As HtmlInputHidden
        Dim hasUser As New HtmlInputHidden()
        Me.hidHasUser = hasUser
        CType(hasUser, IAttributeAccessor).SetAttribute("type", "hidden")
        hasUser.ID = "hidHasUser"
        hasUser.Value = "0"
        Return hasUser
    End Function

    ''' <summary>
    ''' Builds form1 in document order: the ScriptManager, the div_pageState hidden fields, the
    ''' UpdateProgress, the update panel, then the user ID, password and hidHasUser inputs, with
    ''' resource text in between. The ScriptManager has to stay ahead of the UpdateProgress and
    ''' UpdatePanel, because those controls fail at run time without one.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim form As New HtmlForm()
        Me.form1 = form
        form.ID = "form1"
        Dim scriptManager As ScriptManager
        Dim bedCode, inpatNo, selectedMark As HtmlInputHidden
        Dim progress As UpdateProgress
        Dim panel As UpdatePanel
        Dim userIdInput As HtmlInputText
        Dim passwordInput As HtmlInputPassword
        Dim hasUser As HtmlInputHidden
        Dim parser As IParserAccessor = form
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           "))
        scriptManager = Me.__BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""div_pageState"">" & vbCrLf & "                "))
        bedCode = Me.__BuildControlhdnBedCode()
        parser.AddParsedSubObject(bedCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        inpatNo = Me.__BuildControlhdnInpatNo()
        parser.AddParsedSubObject(inpatNo)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15159, 386, True))
        selectedMark = Me.__BuildControlhdnSelectedMark()
        parser.AddParsedSubObject(selectedMark)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "            "))
        progress = Me.__BuildControlUpdateProgress1()
        parser.AddParsedSubObject(progress)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        panel = Me.__BuildControlUpdatePanelIntakeOutputEntry()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15545, 653, True))
        userIdInput = Me.__BuildControltxtUserId()
        parser.AddParsedSubObject(userIdInput)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16198, 418, True))
        passwordInput = Me.__BuildControltxtPassword()
        parser.AddParsedSubObject(passwordInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                             "))
        hasUser = Me.__BuildControlhidHasUser()
        parser.AddParsedSubObject(hasUser)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16616, 1122, True))
        Return form
    End Function

    ''' <summary>
    ''' Adds the page's two root children in a fixed order: the head at index 0 and form1 at index
    ''' 1. It then installs __Render__control1, which renders them by those indexes.
    ''' InitializeCulture runs first, so any culture it sets is already current for later
    ''' formatting, such as the CurrentCulture calls in the binding handlers.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As ns_drugmarking_aspx)
        Me.InitializeCulture()
        Dim head As HtmlHead = Me.__BuildControl__control2()
        Dim form As HtmlForm
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(head)
        form = Me.__BuildControlform1()
        parser.AddParsedSubObject(form)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
    End Sub

    ''' <summary>
    ''' Writes the doctype and html opening tag, renders the head, then writes resource text with
    ''' two encoded request values in it. After that it renders the form and writes the closing body
    ''' and html tags. The children are fetched as Controls(0) and Controls(1), so adding another
    ''' root control in __BuildControlTree would render the wrong control or drop one.
    ''' </summary>
    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        __w.Write(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
        parameterContainer.Controls(0).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 17738, 3258, True)
        ' Request searches the query string, form, cookies and server variables for the key, in
        ' that order. JavaScriptStringEncode escapes quotes, backslashes and control characters
        ' but adds no surrounding quotes. A missing key gives an empty string.
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("UserVer")))
        Me.WriteUTF8ResourceString(__w, 20996, 12045, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("TimeMandatory")))
        Me.WriteUTF8ResourceString(__w, 33041, 15598, True)
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
    End Sub

    ''' <summary>
    ''' The order matters. The resource pointer is set before the tree is built because the builders
    ''' call CreateResourceBasedLiteralControl. ValidateInput runs last, so any request collection
    ''' read after this point is checked, including the values written during render. Content that
    ''' validation rejects throws an exception.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns a fixed constant instead of computing a hash, so every instance of this page type
    ''' reports the same value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -119694025
    End Function

    ''' <summary>
    ''' Only forwards to the base class, which runs the page pipeline, including
    ''' FrameworkInitialize.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace

Namespace __ASP
''' <summary>
''' The private constructor leaves the shared Create_ASP_ns_drugmarking_aspx as the only way in.
''' Each call returns a new page object.
''' </summary>
Friend Class FastObjectFactory_app_web_drugmarking_aspx_73409126

    Private Sub New()
    End Sub

    Public Shared Function Create_ASP_ns_drugmarking_aspx() As Object
        Return New Global.ASP.ns_drugmarking_aspx()
    End Function
End Class
End Namespace
