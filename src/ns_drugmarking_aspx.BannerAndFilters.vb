Option Explicit On


Namespace ASP
Partial Public Class ns_drugmarking_aspx
    Inherits Global.NS_DrugMarking

    ''' <summary>
    ''' Builds the patient banner as one styled div whose children alternate between static markup
    ''' and value controls returned by the per-field builders. The page field div_patInfo and the
    ''' returned value are the same instance, so code-behind can fill or hide the banner after the
    ''' tree is built.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldiv_patInfo() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim result As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        ' The page field is assigned before any children are appended, so it already refers to the
        ' exact control that is returned and placed in the page tree.
        div_patInfo = ctrl
        ' Setting TemplateControl ties the div to this page, so resource and relative-path
        ' resolution for it and its children goes through the page.
        ctrl.TemplateControl = Me
        ctrl.ID = "div_patInfo"
        ' Style and class are written through IAttributeAccessor as raw HTML attributes rather
        ' than through a typed Style object, so the strings here are emitted to the browser
        ' exactly as given.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width:100%;padding:10px;box-sizing:border-box;background-color:rgb(240,240,240);color:black;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "LGBorder")
        ' Each of the eleven locals is assigned exactly once below and only holds a child long
        ' enough to append it; the page fields set inside each builder are what outlive this
        ' method.
        Dim patientIdDiv, heightDiv, weightDiv, patientNameDiv, doctorDiv, ipNoDiv, admitDateDiv, nursingStationDiv, roomTypeDiv, roomDiv, bedNoDiv As System.Web.UI.HtmlControls.HtmlGenericControl
        ' AddParsedSubObject appends to the div's Controls collection in call order, and that
        ' order is the render order. Each caption literal must therefore be added immediately
        ' before the value control it introduces, or captions and values drift into the wrong
        ' table cells.
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        ' Opens the banner with a block of static markup held in the page's resource rather than
        ' in an inline string; the patient-id value control added next lands inside the cell that
        ' this markup leaves open.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(616, 290, True))
        patientIdDiv = __BuildControldivLbl_pId()
        parser.AddParsedSubObject(patientIdDiv)
        ' Each inline literal closes the previous value cell, writes a caption cell, and opens the
        ' cell that the next value control fills; only the tags and caption text matter, and the
        ' whitespace is cosmetic.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                      Patient Name" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                     "))
        patientNameDiv = __BuildControldivLbl_PatientName()
        parser.AddParsedSubObject(patientNameDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    Doctor" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        doctorDiv = __BuildControldiv_Doctor()
        parser.AddParsedSubObject(doctorDiv)
        ' A resource-held markup block, rather than an inline literal, separates the doctor value
        ' from the IP number value.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(906, 340, True))
        ipNoDiv = __BuildControldivLbl_IpNo()
        parser.AddParsedSubObject(ipNoDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                      Admission Date" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                       "))
        admitDateDiv = __BuildControldivLbl_AdmitDate()
        parser.AddParsedSubObject(admitDateDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                     Nursing Station" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                      "))
        nursingStationDiv = __BuildControldivLbl_NursingStation()
        parser.AddParsedSubObject(nursingStationDiv)
        ' Another resource-held block sits between the nursing station value and the room type
        ' value; its closing and opening tags must match the cells around it.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1246, 310, True))
        roomTypeDiv = __BuildControldivLbl_RoomType()
        parser.AddParsedSubObject(roomTypeDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                     Room" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        roomDiv = __BuildControlDiv_Room()
        parser.AddParsedSubObject(roomDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                     Bed" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                     "))
        bedNoDiv = __BuildControldivLbl_BedNo()
        parser.AddParsedSubObject(bedNoDiv)
        ' Resource-held markup separates the bed number from the height value, which continues the
        ' same table.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1556, 344, True))
        heightDiv = __BuildControldiv_Height()
        parser.AddParsedSubObject(heightDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                     Weight(Kg)" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        weightDiv = __BuildControldivLbl_Weight()
        parser.AddParsedSubObject(weightDiv)
        ' Closes the final row with two empty cells and then the table. None of this method's
        ' inline literals opens the table or its rows, so those opening tags come from the
        ' resource blocks; editing one side means editing the other.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td></td><td></td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & vbCrLf & "                    "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Creates the hidden field hdnPageState and binds the page field to it. Its "I" value is only
    ''' a default: post data loaded later in the page lifecycle replaces it on postback, so code
    ''' that reads it during a postback sees whatever the browser sent back.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnPageState() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hdnPageState = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnPageState"
        ' A non-empty default lets the first request be told apart from a state set on a later
        ' postback, provided nothing else writes "I".
        ctrl.Value = "I"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Hidden field hdnDbserialNo starts with no value on each construction; any value seen on
    ''' postback is the one posted by the browser, loaded after this builder runs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnDbserialNo() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hdnDbserialNo = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDbserialNo"
        ctrl.Value = ""
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Hidden field hdnrow follows the same pattern as hdnDbserialNo: the page field is bound here
    ''' and the value starts blank until a posted value replaces it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnrow() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hdnrow = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnrow"
        ctrl.Value = ""
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Each filter radio button is built the same way. ApplyStyleSheetSkin runs first, so the ID,
    ''' text and CSS class set afterwards override whatever the stylesheet theme supplied rather
    ''' than being overwritten by it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrdBtn_ListAll() As System.Web.UI.WebControls.RadioButton
        Dim result As System.Web.UI.WebControls.RadioButton
        Dim ctrl As System.Web.UI.WebControls.RadioButton = New System.Web.UI.WebControls.RadioButton()
        rdBtn_ListAll = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rdBtn_ListAll"
        ' AutoPostBack makes a click submit the form at once, so the server-side filter logic runs
        ' on selection without a separate search button.
        ctrl.AutoPostBack = True
        ' The shared GroupName "GridFilter" renders every filter button with the same name
        ' attribute, which makes them mutually exclusive in the browser; a button given a
        ' different group would be selectable alongside the others.
        ctrl.GroupName = "GridFilter"
        ctrl.Text = "All Pending"
        ctrl.CssClass = "RbtnStyle"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' The "All Request" option joins the same GridFilter group and posts back on selection just
    ''' like the others.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrdBtn_AllRequest() As System.Web.UI.WebControls.RadioButton
        Dim result As System.Web.UI.WebControls.RadioButton
        Dim ctrl As System.Web.UI.WebControls.RadioButton = New System.Web.UI.WebControls.RadioButton()
        rdBtn_AllRequest = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rdBtn_AllRequest"
        ctrl.AutoPostBack = True
        ctrl.GroupName = "GridFilter"
        ctrl.Text = "All Request"
        ctrl.CssClass = "RbtnStyle"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' The "One Time Only" option; it differs from its siblings only in ID and text, and the ID is
    ''' how server code tells which one is checked.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrdBtn_OneTime() As System.Web.UI.WebControls.RadioButton
        Dim result As System.Web.UI.WebControls.RadioButton
        Dim ctrl As System.Web.UI.WebControls.RadioButton = New System.Web.UI.WebControls.RadioButton()
        rdBtn_OneTime = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rdBtn_OneTime"
        ctrl.AutoPostBack = True
        ctrl.GroupName = "GridFilter"
        ctrl.Text = "One Time Only"
        ctrl.CssClass = "RbtnStyle"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' The "SOS" option, built with the same skin, group, postback and CSS class settings as the
    ''' rest of the filter set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrdBtn_SOS() As System.Web.UI.WebControls.RadioButton
        Dim result As System.Web.UI.WebControls.RadioButton
        Dim ctrl As System.Web.UI.WebControls.RadioButton = New System.Web.UI.WebControls.RadioButton()
        rdBtn_SOS = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rdBtn_SOS"
        ctrl.AutoPostBack = True
        ctrl.GroupName = "GridFilter"
        ctrl.Text = "SOS"
        ctrl.CssClass = "RbtnStyle"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' The "Present" option; because the group is shared, checking it clears whichever filter was
    ''' checked before.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrdBtn_Present() As System.Web.UI.WebControls.RadioButton
        Dim result As System.Web.UI.WebControls.RadioButton
        Dim ctrl As System.Web.UI.WebControls.RadioButton = New System.Web.UI.WebControls.RadioButton()
        rdBtn_Present = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rdBtn_Present"
        ctrl.AutoPostBack = True
        ctrl.GroupName = "GridFilter"
        ctrl.Text = "Present"
        ctrl.CssClass = "RbtnStyle"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' The "Pending" option, distinct from "All Pending" only by ID and label; both belong to the
    ''' one GridFilter group.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrdBtn_Pending() As System.Web.UI.WebControls.RadioButton
        Dim result As System.Web.UI.WebControls.RadioButton
        Dim ctrl As System.Web.UI.WebControls.RadioButton = New System.Web.UI.WebControls.RadioButton()
        rdBtn_Pending = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rdBtn_Pending"
        ctrl.AutoPostBack = True
        ctrl.GroupName = "GridFilter"
        ctrl.Text = "Pending"
        ctrl.CssClass = "RbtnStyle"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' The "High Risk Medication" option is the first of two that add a ForeColor on top of the
    ''' shared CSS class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrdBtn_highRisk() As System.Web.UI.WebControls.RadioButton
        Dim result As System.Web.UI.WebControls.RadioButton
        Dim ctrl As System.Web.UI.WebControls.RadioButton = New System.Web.UI.WebControls.RadioButton()
        rdBtn_highRisk = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rdBtn_highRisk"
        ctrl.AutoPostBack = True
        ctrl.GroupName = "GridFilter"
        ctrl.Text = "High Risk Medication"
        ctrl.CssClass = "RbtnStyle"
        ' FromArgb with three arguments gives an opaque colour of red 255, green 51, blue 0. It
        ' renders as an inline style, which outranks a colour from the RbtnStyle class rule.
        ctrl.ForeColor = System.Drawing.Color.FromArgb(255, 51, 0)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' The "Controlled Drug" option uses the same highlight colour as the high-risk option, so the
    ''' two render alike and apart from the plain filters.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrdBtn_Controlled() As System.Web.UI.WebControls.RadioButton
        Dim result As System.Web.UI.WebControls.RadioButton
        Dim ctrl As System.Web.UI.WebControls.RadioButton = New System.Web.UI.WebControls.RadioButton()
        rdBtn_Controlled = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rdBtn_Controlled"
        ctrl.AutoPostBack = True
        ctrl.GroupName = "GridFilter"
        ctrl.Text = "Controlled Drug"
        ctrl.CssClass = "RbtnStyle"
        ' Because ForeColor is set after ApplyStyleSheetSkin, it overrides any colour the skin
        ' gave this button.
        ctrl.ForeColor = System.Drawing.Color.FromArgb(255, 51, 0)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the filter bar and binds it to the page field FilterDiv. It places a "Filter Search:"
    ''' caption and then the eight radio buttons, in the order their builders are called, inside one
    ''' inline wrapper.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlFilterDiv() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim result As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        FilterDiv = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "FilterDiv"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "LGBorder")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100%; color: black; padding: 5px;margin-top:1px;box-sizing:border-box;")
        ' The eight locals only hold each button until it is appended; the buttons stay reachable
        ' through the page fields set in their own builders.
        Dim listAllButton, allRequestButton, oneTimeButton, sosButton, presentButton, pendingButton, highRiskButton, controlledButton As System.Web.UI.WebControls.RadioButton
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        ' Two inline divs put the caption and the buttons on one line; the second div is left open
        ' here and closed by the final literal.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        <div style=""display: inline;"">" & vbCrLf & "                            Filter Search:" & vbCrLf & "                        </div>" & vbCrLf & "                        <div style=""display: inline;"">" & vbCrLf & "                            "))
        listAllButton = __BuildControlrdBtn_ListAll()
        parser.AddParsedSubObject(listAllButton)
        ' Whitespace literals between buttons give the browser a space between the inline
        ' controls, so neighbouring labels do not run together.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        allRequestButton = __BuildControlrdBtn_AllRequest()
        parser.AddParsedSubObject(allRequestButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        oneTimeButton = __BuildControlrdBtn_OneTime()
        parser.AddParsedSubObject(oneTimeButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        sosButton = __BuildControlrdBtn_SOS()
        parser.AddParsedSubObject(sosButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        presentButton = __BuildControlrdBtn_Present()
        parser.AddParsedSubObject(presentButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        pendingButton = __BuildControlrdBtn_Pending()
        parser.AddParsedSubObject(pendingButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        highRiskButton = __BuildControlrdBtn_highRisk()
        parser.AddParsedSubObject(highRiskButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        controlledButton = __BuildControlrdBtn_Controlled()
        parser.AddParsedSubObject(controlledButton)
        ' Closes the inline wrapper opened in the first literal; removing either end leaves the
        ' div unbalanced.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the time column header as a th cell with the ID tdTimeHeader. Unlike the banner
    ''' builders it assigns no page field, so other code has to locate it by ID within its
    ''' container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        ctrl.TemplateControl = Me
        ' white-space: normal lets this header wrap instead of forcing the column wide; the other
        ' headers only set alignment.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", " text-align: left;white-space: normal;")
        ctrl.ID = "tdTimeHeader"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Time" & vbCrLf & "                                                "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the category header cell with the ID tdCatagoy, which is the ID server-side lookups
    ''' must use.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", " text-align: left;")
        ctrl.ID = "tdCatagoy"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Category" & vbCrLf & "                                                "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the patient-id header cell tdPtNoHeader; its label text is rendered exactly as
    ''' written.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", " text-align: left;")
        ctrl.ID = "tdPtNoHeader"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Patinet ID" & vbCrLf & "                                                "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the patient-name header cell tdPtNameHeader with left-aligned text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", " text-align: left;")
        ctrl.ID = "tdPtNameHeader"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Name" & vbCrLf & "                                                "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the medicine header cell tdMedicineHeader, which is the last header added to the row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim result As System.Web.UI.HtmlControls.HtmlTableCell
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell = New System.Web.UI.HtmlControls.HtmlTableCell("th")
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", " text-align: left;")
        ctrl.ID = "tdMedicineHeader"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Medicine" & vbCrLf & "                                                "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Fills a container passed in by the caller instead of returning a new control, and adds a
    ''' header row to it. The column order is time, patient id, name, category, medicine, so the
    ''' category builder is called fourth even though its number sits between time and patient id.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As System.Web.UI.Control)
        Dim timeHeader, categoryHeader, patientNoHeader, patientNameHeader, medicineHeader As System.Web.UI.HtmlControls.HtmlTableCell
        ' The container is used through IParserAccessor, so the header cells become its children
        ' in the order appended here.
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        ' A resource-held markup block goes before the first header cell and must open the table
        ' structure that the th cells sit in.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1900, 491, True))
        timeHeader = __BuildControl__control13()
        parser.AddParsedSubObject(timeHeader)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        patientNoHeader = __BuildControl__control15()
        parser.AddParsedSubObject(patientNoHeader)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        patientNameHeader = __BuildControl__control16()
        parser.AddParsedSubObject(patientNameHeader)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        categoryHeader = __BuildControl__control14()
        parser.AddParsedSubObject(categoryHeader)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        medicineHeader = __BuildControl__control17()
        parser.AddParsedSubObject(medicineHeader)
        ' A large resource-held block follows the medicine header and has to close the header row
        ' and whatever that opening block began.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2391, 1711, True))
    End Sub

    ''' <summary>
    ''' Builds the hidden field hdnSlno for one repeated item. It is not stored in a page field
    ''' because each item gets its own instance, and its value arrives only when data binding raises
    ''' DataBinding.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnSlno"
        ' Without this handler the field would render with no value, since no default is set here.
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control22
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Fills hdnSlno from the RowSlno column of the current item's data. The cast of
    ''' BindingContainer to RepeaterItem throws if the field is placed anywhere but inside a
    ''' Repeater item template.
    ''' </summary>
    Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DataItem("RowSlno") is a late-bound lookup by column name, so a renamed or missing
        ' column fails only at bind time. A DBNull converts to an empty string through
        ' Convert.ToString.
        target.Value = System.Convert.ToString(container.DataItem("RowSlno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field hdnPdcSlno, bound per item like hdnSlno.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnPdcSlno"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control23
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Copies PDC_SLNO from the item's data row into hdnPdcSlno, with the same container and
    ''' conversion rules as the RowSlno handler.
    ''' </summary>
    Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PDC_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden field hdnDrugdate, which holds PTD_DATE for the item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDrugdate"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control24
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Converts PTD_DATE with the current culture. If the column holds a date, the string's day and
    ''' month order depends on the server's culture, and anything parsing it back must use the same
    ''' culture.
    ''' </summary>
    Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PTD_DATE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hdnDrugdate24, which holds the PTD_DATE24HRS column of the item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDrugdate24"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control25
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' PTD_DATE24HRS also goes through current-culture conversion, so its text form follows the
    ''' same culture rules as hdnDrugdate.
    ''' </summary>
    Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PTD_DATE24HRS"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hdnPtNo, which holds the patient number for the item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnPtNo"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control26
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Reads the PtNo column; the column name is matched by the data source's indexer, so its
    ''' spelling has to agree with the query that feeds the Repeater.
    ''' </summary>
    Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PtNo"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hdnIpNo for the item's IP_NO value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnIpNo"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control27
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Copies IP_NO into hdnIpNo; a null in the row yields an empty value rather than an exception.
    ''' </summary>
    Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("IP_NO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hdnItemCode for the item's IT_CODE value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemCode"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control28
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Copies IT_CODE into hdnItemCode with current-culture conversion; for plain text values the
    ''' culture has no effect.
    ''' </summary>
    Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("IT_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hdnDrugTime, which holds the combined PTD_DATETIME value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDrugTime"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control29
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' PTD_DATETIME is stringified with the server's current culture, so the posted-back text can
    ''' be parsed reliably only under that same culture.
    ''' </summary>
    Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PTD_DATETIME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hdnPatName for the item's patient name.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim result As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnPatName"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control30
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Copies PTC_PTNAME into hdnPatName. Like every handler here, it depends on being bound inside
    ''' a RepeaterItem whose DataItem supports lookup by column name.
    ''' </summary>
    Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PTC_PTNAME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub
End Class
End Namespace
