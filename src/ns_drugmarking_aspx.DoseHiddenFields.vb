Namespace ASP
Partial Public Class ns_drugmarking_aspx
    Inherits Global.NS_DrugMarking

    ''' <summary>
    ''' Creates the hidden input that carries one row's BDC_NO value. The next twenty-three builders
    ''' follow the same steps. The DebuggerNonUserCode attribute makes the debugger step over this
    ''' method instead of into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control31() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' A new control is created on each call, so a template that runs once per repeater row
        ' gets a separate hidden field for every row.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ' IAttributeAccessor writes the raw attribute, so the tag renders as input type="hidden".
        ' HtmlInputHidden already sets that type itself, so this line repeats the value and does
        ' not change it.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Every row reuses the ID hdnBedNo. RepeaterItem is a naming container, so each row's
        ' rendered id and posted name get a distinct prefix. To find one row's field, call
        ' FindControl on that item, not on the page.
        ctrl.ID = "hdnBedNo"
        ' Only the handler is attached here. The value stays empty until DataBind reaches this
        ' control, so a field that is built but never bound renders with Value "".
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control31)
        ' The returned control has no parent yet. The handler's BindingContainer lookup only works
        ' after the control has been placed inside a RepeaterItem.
        Return ctrl
    End Function

    ''' <summary>
    ''' Runs during DataBind and copies the BDC_NO column of the row being bound into hdnBedNo.
    ''' Every later __DataBinding__ handler works the same way with its own column.
    ''' </summary>
    Public Sub __DataBinding__control31(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        ' sender is the control that raised DataBinding, which is the hidden field wired in the
        ' builder. Wiring this handler to any other control type would throw InvalidCastException
        ' here.
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        ' BindingContainer is the nearest naming container that takes part in binding. CType
        ' throws InvalidCastException if it is something other than a RepeaterItem. If there is no
        ' container, it gives Nothing, and the next line then throws NullReferenceException.
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DataItem is typed Object, so ("BDC_NO") is a late-bound default-property lookup; for a
        ' DataRowView it reads the named column. Convert.ToString turns DBNull.Value or Nothing
        ' into "", so a null column gives an empty field instead of an error.
        target.Value = System.Convert.ToString(container.DataItem("BDC_NO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control32() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' With two rows whose ITC_DESC values are "A" and "B", two separate inputs named
        ' hdnMedDesc render, and each one's name carries its own row prefix.
        ctrl.ID = "hdnMedDesc"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control32)
        Return ctrl
    End Function

    Public Sub __DataBinding__control32(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        ' The container is looked up from the control itself, not passed in. The same handler
        ' instance therefore serves every row, and each call sees only its own RepeaterItem.
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The description text is copied unchanged. Convert.ToString does not trim or shorten it.
        target.Value = System.Convert.ToString(container.DataItem("ITC_DESC"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control33() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnGiven exists once per row, like its neighbours. Its value posts back with the form,
        ' so it is available on postback without another data read.
        ctrl.ID = "hdnGiven"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control33)
        Return ctrl
    End Function

    Public Sub __DataBinding__control33(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' If PTC_GIVEN holds a Boolean True, the stored text is "True". Boolean formatting ignores
        ' the culture argument, so a reader comparing against this value gets the same text under
        ' any culture.
        target.Value = System.Convert.ToString(container.DataItem("PTC_GIVEN"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control34() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnGivenTime must match what other code uses to find this field. Renaming it here
        ' separates the two.
        ctrl.ID = "hdnGivenTime"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control34)
        Return ctrl
    End Function

    Public Sub __DataBinding__control34(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' If GivenTime is a DateTime, CurrentCulture applies its short-date and long-time
        ' patterns. The same value then renders with a different day/month order or a different
        ' clock style when the request culture changes.
        target.Value = System.Convert.ToString(container.DataItem("GivenTime"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control35() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnGivenTime24 is a separate field from hdnGivenTime. Each one is filled only from its
        ' own column.
        ctrl.ID = "hdnGivenTime24"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control35)
        Return ctrl
    End Function

    Public Sub __DataBinding__control35(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' GivenTime24 is read as its own column. Nothing here derives it from GivenTime or
        ' reformats one into the other.
        target.Value = System.Convert.ToString(container.DataItem("GivenTime24"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control36() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The builder sets the ID but no initial value, so rows whose binding never runs post back
        ' an empty string.
        ctrl.ID = "hdnDblVerifReq"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control36)
        Return ctrl
    End Function

    Public Sub __DataBinding__control36(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' An integer DblVerifReq of 1 is stored as "1". Integers are formatted without group
        ' separators, so the text does not depend on the request culture.
        target.Value = System.Convert.ToString(container.DataItem("DblVerifReq"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control37() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnControlledDrug follows the same build-then-bind order. The ID is fixed here, while
        ' the value comes from the handler below.
        ctrl.ID = "hdnControlledDrug"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control37)
        Return ctrl
    End Function

    Public Sub __DataBinding__control37(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A DBNull ControlledDrug gives "". Code reading this field has to treat an empty value as
        ' its own case, separate from any stored flag.
        target.Value = System.Convert.ToString(container.DataItem("ControlledDrug"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control38() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' This field and hdnDblVerifReq are two inputs with two IDs. Each is bound only to its own
        ' column.
        ctrl.ID = "hdnDblVerifChk"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control38)
        Return ctrl
    End Function

    Public Sub __DataBinding__control38(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The DblVerifChk value is taken as it is in the data item. It is not checked against
        ' hdnDblVerifReq or any other field.
        target.Value = System.Convert.ToString(container.DataItem("DblVerifChk"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control39() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnDblVerifUserCode is created and wired the same way as the other fields.
        ctrl.ID = "hdnDblVerifUserCode"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control39)
        Return ctrl
    End Function

    Public Sub __DataBinding__control39(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A numeric DblVerifUserCode is turned into digits, and a string is copied as it is.
        ' Either way, the field holds text.
        target.Value = System.Convert.ToString(container.DataItem("DblVerifUserCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control40() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnMarkedUser and hdnMarkedUserCode, built next, are independent fields. Each is bound
        ' from its own column.
        ctrl.ID = "hdnMarkedUser"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control40)
        Return ctrl
    End Function

    Public Sub __DataBinding__control40(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' MarkedUser is copied as text only. No lookup or validation takes place here.
        target.Value = System.Convert.ToString(container.DataItem("MarkedUser"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control41() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnMarkedUserCode is prefixed by each row's naming container when rendered, just
        ' like every other field here.
        ctrl.ID = "hdnMarkedUserCode"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control41)
        Return ctrl
    End Function

    Public Sub __DataBinding__control41(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The column name must match the data item's column exactly as written here. A missing
        ' column makes this lookup fail at run time.
        target.Value = System.Convert.ToString(container.DataItem("MarkedUserCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control42() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnMedStrength gets its text only when DataBind reaches it. Before that, Value is empty.
        ctrl.ID = "hdnMedStrength"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control42)
        Return ctrl
    End Function

    Public Sub __DataBinding__control42(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A decimal MedStrength of 2.5 becomes "2.5" under a point-decimal culture and "2,5" under
        ' a comma-decimal culture. Anything that parses it back must use the same culture.
        target.Value = System.Convert.ToString(container.DataItem("MedStrength"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control43() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hdnMedDoasage is used as written. Other code must look it up with exactly this
        ' spelling.
        ctrl.ID = "hdnMedDoasage"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control43)
        Return ctrl
    End Function

    Public Sub __DataBinding__control43(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The column key MedDoasage is passed as written. The data source has to expose a column
        ' under this exact name.
        target.Value = System.Convert.ToString(container.DataItem("MedDoasage"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control44() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnMedUom is built the same way and holds one row's value.
        ctrl.ID = "hdnMedUom"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control44)
        Return ctrl
    End Function

    Public Sub __DataBinding__control44(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' MedUom is copied unchanged. An empty or null unit becomes "".
        target.Value = System.Convert.ToString(container.DataItem("MedUom"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control45() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnMedFreq has its own ID within the row, so it does not clash with the other hidden
        ' fields in the same item.
        ctrl.ID = "hdnMedFreq"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control45)
        Return ctrl
    End Function

    Public Sub __DataBinding__control45(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' If MedFreq is a number, the culture rule shown for MedStrength applies. If it is a
        ' string, it is stored exactly.
        target.Value = System.Convert.ToString(container.DataItem("MedFreq"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control46() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnMedRoute is one more per-row field, with its value filled at bind time.
        ctrl.ID = "hdnMedRoute"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control46)
        Return ctrl
    End Function

    Public Sub __DataBinding__control46(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The route value is taken from the current RepeaterItem only. Rows never share or
        ' overwrite each other's values.
        target.Value = System.Convert.ToString(container.DataItem("MedRoute"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control47() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnMedRemarks can carry free text, because it gets whatever string the column holds.
        ctrl.ID = "hdnMedRemarks"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control47)
        Return ctrl
    End Function

    Public Sub __DataBinding__control47(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Remarks are stored in full, including any line breaks or long text. No length limit is
        ' applied here.
        target.Value = System.Convert.ToString(container.DataItem("MedRemarks"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control48() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnMedPeriod and hdnMedPeriodType, built next, are separate fields. Neither one is
        ' filled from the other.
        ctrl.ID = "hdnMedPeriod"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control48)
        Return ctrl
    End Function

    Public Sub __DataBinding__control48(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A numeric MedPeriod is formatted with CurrentCulture. A fractional value follows the
        ' decimal separator rule shown for MedStrength.
        target.Value = System.Convert.ToString(container.DataItem("MedPeriod"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control49() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnMedPeriodType is wired to its own handler, so it binds independently of hdnMedPeriod.
        ctrl.ID = "hdnMedPeriodType"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control49)
        Return ctrl
    End Function

    Public Sub __DataBinding__control49(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' MedPeriodType is copied as text. Its meaning is left to whatever code reads the field.
        target.Value = System.Convert.ToString(container.DataItem("MedPeriodType"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control50() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnMedCategory is filled from the column named category, not from a name that matches
        ' the ID.
        ctrl.ID = "hdnMedCategory"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control50)
        Return ctrl
    End Function

    Public Sub __DataBinding__control50(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The key category is written in lower case, unlike the other column names here. It is
        ' passed through exactly as written.
        target.Value = System.Convert.ToString(container.DataItem("category"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control51() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnRejectedTime follows the same build-then-bind pattern as the other fields.
        ctrl.ID = "hdnRejectedTime"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control51)
        Return ctrl
    End Function

    Public Sub __DataBinding__control51(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' PTD_REJECTEDTIME uses a different prefix from the PTC_ columns. If it holds a DateTime,
        ' its text follows the current culture's date and time patterns, and a null gives "".
        target.Value = System.Convert.ToString(container.DataItem("PTD_REJECTEDTIME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control52() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnRejectedUser takes its value from PTC_REJECTEDUSCODE, so the ID and the column name
        ' do not match. Searching by one will not reveal the other.
        ctrl.ID = "hdnRejectedUser"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control52)
        Return ctrl
    End Function

    Public Sub __DataBinding__control52(sender As Object, e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Whatever PTC_REJECTEDUSCODE holds, code or name, is copied unchanged. A DBNull value
        ' gives "".
        target.Value = System.Convert.ToString(container.DataItem("PTC_REJECTEDUSCODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control53() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Creates the hdnOmitOld field with the same type attribute and per-row ID scoping as the
        ' fields above.
        ctrl.ID = "hdnOmitOld"
        ' Attaches __DataBinding__control53, so this field's value is set only when DataBind runs
        ' that handler.
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control53)
        ' The control is returned unparented. Its binding handler can reach a RepeaterItem only
        ' after the control has been placed in one.
        Return ctrl
    End Function

End Class
End Namespace
