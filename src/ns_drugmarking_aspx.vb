' Builds the server-side control objects of the drug-marking page: a head holding a title, six
' stylesheet links and a block of text from the page's string resource, plus a script manager, an
' update-progress panel, two text areas, many hidden inputs and a set of bold label divs. Each
' builder method creates one control, sets its attributes and ID, stores it in the page member of
' the same name, and returns it to its caller. The head builder calls the title and link builders
' in sequence, so their call order is the order of the elements in the rendered head. The
' constructor sets shared state once per application domain.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
    Partial Public Class ns_drugmarking_aspx
        Inherits Global.NS_DrugMarking

        ''' <summary>
        ''' Shared, so one flag covers every instance of this page type. The first constructor call
        ''' reads the string resource and dependency list, and every later instance skips that work.
        ''' </summary>
        Private Shared __initialized As Boolean

        <DebuggerNonUserCode()>
        Public Sub New()
            ' Set outside the guard because each new instance needs its own virtual path, while
            ' the resource and dependency data are shared.
            Me.AppRelativeVirtualPath = "~/NS/DrugMarking.aspx"
            If Not __initialized Then
                ' The string resource read here is what CreateResourceBasedLiteralControl slices
                ' later in the head builder, so it must be loaded before any control tree is
                ' built.
                __stringResource = Me.ReadStringResource()
                ' In Visual Basic the bound is the upper index, not the length, so New String(1)
                ' {} holds two slots: index 0 for the markup file and index 1 for its code file.
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/NS/DrugMarking.aspx"
                dependencies(1) = "~/NS/DrugMarking.aspx.vb"
                ' The page framework uses these wrapped dependencies to detect changes to either
                ' listed file.
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                ' Set only after both shared values are stored, so a later instance never sees the
                ' flag true while those values are unset.
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False turns off name-based event wiring, so a method called Page_Load is not
        ''' attached automatically. Handlers in the base page must be hooked with Handles or added
        ''' explicitly, or they never run.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The title text goes in as a parsed child literal, not through a property, so it renders
        ''' as the content between the title tags.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim result As HtmlTitle
            Dim ctrl As HtmlTitle = New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Drug Marking"))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' HtmlLink exposes Href but not rel or type, so those two go through IAttributeAccessor
        ''' and are written verbatim into the tag. The same pattern repeats for each stylesheet
        ''' builder below.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim result As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ' The "../" path is relative to the NS folder that holds the page, so it points to the
            ' css folder one level up.
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim result As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/NSStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim result As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim result As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ' This link points into the jQuery UI theme folder. Like the other links, it is only
            ' added to the head when the head builder calls this method.
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim result As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/jquery.datetimepicker.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim result As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds the head by calling the title builder and then the six link builders in order.
        ''' Moving a call changes where that stylesheet appears, and later stylesheets override
        ''' earlier ones when rules conflict.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim result As HtmlHead
            ' The string passed in is the tag name the head renders with.
            Dim ctrl As HtmlHead = New HtmlHead("head")
            Dim title As HtmlTitle = __BuildControl__control3()
            Dim link1, link2, link3, link4, link5, link6 As HtmlLink
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(title)
            link1 = __BuildControl__control4()
            parser.AddParsedSubObject(link1)
            link2 = __BuildControl__control5()
            parser.AddParsedSubObject(link2)
            link3 = __BuildControl__control6()
            parser.AddParsedSubObject(link3)
            link4 = __BuildControl__control7()
            parser.AddParsedSubObject(link4)
            link5 = __BuildControl__control8()
            parser.AddParsedSubObject(link5)
            link6 = __BuildControl__control9()
            parser.AddParsedSubObject(link6)
            ' Appends 616 characters starting at offset 0 of the string resource read in the
            ' constructor, after all the links. The true flag marks that slice as ASCII-only.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 616, True))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Assigns the new manager to the page member before setting its ID, so the member holds
        ''' the same object that is returned to the caller.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim result As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Each hidden-input builder forces type="hidden" through the attribute accessor. Unlike
        ''' the hidden inputs built from hdnPageSaveState onward, the first three, from this one
        ''' through hdnSelectedMark, do not set TemplateControl.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnBedCode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnBedCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnBedCode"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same shape as the bed-code builder. Only the stored member and the ID differ, and the ID
        ''' is what the field posts back under.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnInpatNo() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnInpatNo = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnInpatNo"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Holds whatever the page stores for the selected mark; no initial value is set here, so
        ''' it starts empty.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnSelectedMark() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnSelectedMark = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSelectedMark"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Template body for the progress panel. It receives the container control and adds the
        ''' "Working...Please Wait..." div as a literal, and it runs each time the template is
        ''' instantiated into a container.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                        Working...Please Wait..." & vbCrLf & "                    </div>" & vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgress1() As UpdateProgress
            Dim result As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            UpdateProgress1 = ctrl
            ' CompiledTemplateBuilder wraps the delegate as an ITemplate. The UpdateProgress
            ' instantiates that template to show the busy message during partial postbacks.
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            ctrl.ID = "UpdateProgress1"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Both text areas carry the "multy" class and a maxlength of 500. These are passed
        ''' straight into the rendered markup as plain attributes, so nothing in this builder limits
        ''' the posted text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtReason() As HtmlTextArea
            Dim result As HtmlTextArea
            Dim ctrl As HtmlTextArea = New HtmlTextArea()
            txtReason = ctrl
            ' Ties the control to this page as its template owner, which it uses to resolve
            ' relative URLs and template context.
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "multy")
            ctrl.ID = "txtReason"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; height: 70px")
            CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "500")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Built exactly like txtReason, with its own ID, so the two areas post back as separate
        ''' values.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtOmitReason() As HtmlTextArea
            Dim result As HtmlTextArea
            Dim ctrl As HtmlTextArea = New HtmlTextArea()
            txtOmitReason = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "multy")
            ctrl.ID = "txtOmitReason"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; height: 70px")
            CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "500")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' From here on, every hidden input also sets TemplateControl to this page before its ID.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnPageSaveState() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnPageSaveState = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPageSaveState"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' No value is assigned here, so the field renders empty until page code fills it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnHospitalSettingTimeFrame() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnHospitalSettingTimeFrame = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnHospitalSettingTimeFrame"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same hidden-field pattern; the stored member is how page code reads and writes this
        ''' value across postbacks.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnDrugMarking24Hrs() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnDrugMarking24Hrs = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDrugMarking24Hrs"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Starts with no value; any format string must be put in by page code before rendering if
        ''' client code reads it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnDatePickerDateTimeFormat() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnDatePickerDateTimeFormat = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDatePickerDateTimeFormat"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnShowAllPatient() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnShowAllPatient = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnShowAllPatient"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' The only hidden input here with an explicit initial value. Setting Value to "" makes it
        ''' render a value attribute that starts out empty.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnsavestat() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnsavestat = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnsavestat"
            ctrl.Value = ""
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same pattern as the other hidden inputs; hidVerify, hidUserVerify and hidDoubleVerify
        ''' are three separate fields with distinct IDs.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhidVerify() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidVerify = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidVerify"
            result = ctrl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidUserVerify() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidUserVerify = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidUserVerify"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Posts back under its own ID, separate from hidVerify and hidUserVerify.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhidDoubleVerify() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidDoubleVerify = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidDoubleVerify"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same pattern; no value is assigned in this builder.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnUserName() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnUserName = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnUserName"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same pattern as hdnUserName; the builder sets only the type, owner and ID.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnPassword() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnPassword = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPassword"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' The hdnRowId family, from here through hdnRowIdMarkedUser, are distinct hidden fields.
        ''' Each one is built with the same type, owner and ID settings and no initial value.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnRowId() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnRowId = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnRowId"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same shape as hdnRowId, differing only in stored member and ID.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnRowIdDoubleVer() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnRowIdDoubleVer = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnRowIdDoubleVer"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same shape as hdnRowId; no value is set here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnRowIdUsrVer() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnRowIdUsrVer = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnRowIdUsrVer"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same shape as hdnRowId.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnRowIdUserCode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnRowIdUserCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnRowIdUserCode"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same shape as hdnRowId.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnRowIdDblVerifUsrCode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnRowIdDblVerifUsrCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnRowIdDblVerifUsrCode"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Last of the hdnRowId family; same shape.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnRowIdMarkedUser() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnRowIdMarkedUser = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnRowIdMarkedUser"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Last hidden input in this group; same settings as the others, with no initial value.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnAutoDrugSchedule() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnAutoDrugSchedule = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnAutoDrugSchedule"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Each label div is a bold div whose only child is a whitespace literal. Setting InnerText
        ''' or InnerHtml later replaces that child, which is how these labels receive their text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_pId() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_pId = ctrl
            ctrl.ID = "divLbl_pId"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                   "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' The whitespace literal here spans two line breaks, but like the other divs it holds no
        ''' visible text until page code sets it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_PatientName() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_PatientName = ctrl
            ctrl.ID = "divLbl_PatientName"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                              " & vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same bold-label pattern, stored in div_Doctor.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_Doctor() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            div_Doctor = ctrl
            ctrl.ID = "div_Doctor"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                 "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same bold-label pattern, stored in divLbl_IpNo.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_IpNo() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_IpNo = ctrl
            ctrl.ID = "divLbl_IpNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                 "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same bold-label pattern, stored in divLbl_AdmitDate.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_AdmitDate() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_AdmitDate = ctrl
            ctrl.ID = "divLbl_AdmitDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                   "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same bold-label pattern, stored in divLbl_NursingStation.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_NursingStation() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_NursingStation = ctrl
            ctrl.ID = "divLbl_NursingStation"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same bold-label pattern, stored in divLbl_RoomType.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_RoomType() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_RoomType = ctrl
            ctrl.ID = "divLbl_RoomType"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                 "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' The member and ID are Div_Room with a capital D, so page code must use that exact
        ''' spelling.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDiv_Room() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Div_Room = ctrl
            ctrl.ID = "Div_Room"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same bold-label pattern, stored in divLbl_BedNo.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_BedNo() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_BedNo = ctrl
            ctrl.ID = "divLbl_BedNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                 "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same bold-label pattern, stored in div_Height.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_Height() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            div_Height = ctrl
            ctrl.ID = "div_Height"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Last label builder; same bold style and whitespace-only child as the others.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_Weight() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_Weight = ctrl
            ctrl.ID = "divLbl_Weight"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                 "))
            result = ctrl
            Return result
        End Function
    End Class
End Namespace
