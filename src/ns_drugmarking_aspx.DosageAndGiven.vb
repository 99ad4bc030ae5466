Option Explicit On

Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ns_drugmarking_aspx
    Inherits Global.NS_DrugMarking

    ''' <summary>
    ''' Builds the table cells for one repeater row of a drug-marking listing. The cells show text
    ''' columns as labels, a status icon with a hidden command button, a given-time text box with a
    ''' hidden companion value, a verification checkbox and an omit image. Each cell builder creates
    ''' a td, gets its child from a paired builder, and adds that child through IParserAccessor so
    ''' it becomes part of the cell's control tree. Each child registers a DataBinding handler that
    ''' runs when the repeater binds the item. The handler casts BindingContainer to RepeaterItem,
    ''' so these controls work only inside a Repeater item, and it reads columns from DataItem by
    ''' name through late binding. IIf evaluates both of its branches, so every column named in
    ''' either branch is read for every row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control69() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "text-align:left;")
        Dim literal As DataBoundLiteralControl = __BuildControl__control70()
        Dim parser As IParserAccessor = cell
        ' AddParsedSubObject makes the literal a child of the cell, so the label is rendered
        ' inside the td.
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As DataBoundLiteralControl
        ' Two static strings and one bound slot render in the order static 0, bound 0, static 1,
        ' so the dosage value ends up between the opening and closing label tags.
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, vbCrLf & "                                            <label>" & vbCrLf & "                                                ")
        literal.SetStaticString(1, "</label>" & vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control72
        Return literal
    End Function

    Public Sub __DataBind__control72(sender As Object, e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        ' Convert.ToString turns a null value into an empty string. HtmlEncode stops characters
        ' such as angle brackets in the stored value from being rendered as markup.
        literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("MedDoasage"), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control71() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "text-align:left;")
        Dim literal As DataBoundLiteralControl = __BuildControl__control72()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control74() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, vbCrLf & "                                            <label>" & vbCrLf & "                                                ")
        literal.SetStaticString(1, "</label>" & vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control74
        Return literal
    End Function

    Public Sub __DataBind__control74(sender As Object, e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("MedUom"), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "text-align:left;")
        Dim literal As DataBoundLiteralControl = __BuildControl__control74()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control76() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, vbCrLf & "                                            <label>" & vbCrLf & "                                                ")
        literal.SetStaticString(1, "</label>" & vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control76
        Return literal
    End Function

    Public Sub __DataBind__control76(sender As Object, e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        ' Encoding runs before the comma replacement, so the inserted <br/> tags stay real line
        ' breaks while everything taken from the data stays encoded. For example, "1-0-1,after
        ' food" shows "1-0-1" and "after food" on separate lines. If Replace ran first, the tags
        ' would be encoded and would appear as literal text. The outer Convert.ToString only
        ' passes on a string that is already built.
        literal.SetDataBoundString(0, Convert.ToString(HttpUtility.HtmlEncode(container.DataItem("MedFreq").ToString()).Replace(",", "<br/>"), CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control75() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "text-align:left;")
        Dim literal As DataBoundLiteralControl = __BuildControl__control76()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control78() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, vbCrLf & "                                            <label>" & vbCrLf & "                                                ")
        literal.SetStaticString(1, "</label>" & vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control78
        Return literal
    End Function

    Public Sub __DataBind__control78(sender As Object, e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("MedRoute"), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control77() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        ' Unlike the dosage, unit and frequency cells, this cell lets text wrap and breaks long
        ' words, so one unbroken value cannot widen the column.
        CType(cell, IAttributeAccessor).SetAttribute("style", "text-align:left; white-space: normal; word-break: break-word;")
        Dim literal As DataBoundLiteralControl = __BuildControl__control78()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control80() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, vbCrLf & "                                            <label>" & vbCrLf & "                                                ")
        literal.SetStaticString(1, "</label>" & vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control80
        Return literal
    End Function

    Public Sub __DataBind__control80(sender As Object, e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("MedRemarks"), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "text-align:left; white-space: normal; word-break: break-word;")
        Dim literal As DataBoundLiteralControl = __BuildControl__control80()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control82() As DataBoundLiteralControl
        ' Three static strings and two bound slots render as static 0, bound 0, static 1, bound 1,
        ' static 2. Only static 0 and static 2 are set, so nothing is written between the two
        ' bound values. Period and period type therefore sit side by side in one label: "5" and
        ' "Days" give "5Days".
        Dim literal As New DataBoundLiteralControl(3, 2)
        literal.SetStaticString(0, vbCrLf & "                                            <label>" & vbCrLf & "                                                ")
        literal.SetStaticString(2, "</label>" & vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control82
        Return literal
    End Function

    Public Sub __DataBind__control82(sender As Object, e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("MedPeriod"), CultureInfo.CurrentCulture)))
        literal.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("MedPeriodType"), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control81() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "text-align:left;")
        ' This cell is the only one here with a class besides its style, so the period cell of
        ' each row can be selected by that class name in the rendered markup.
        CType(cell, IAttributeAccessor).SetAttribute("class", "clsContinuePresc")
        Dim literal As DataBoundLiteralControl = __BuildControl__control82()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control84() As DataBoundLiteralControl
        ' The icon's src and title come from the two bound slots, which sit between the three
        ' static strings. Its onclick returns false, so clicking this visible icon does nothing by
        ' itself.
        Dim literal As New DataBoundLiteralControl(3, 2)
        literal.SetStaticString(0, vbCrLf & "                                            <img id=""dummyBtn"" src=""")
        literal.SetStaticString(1, """ style=""padding: 2px; width: 14px; height: 14px;"" class=""NewButton tdListingEdit"" title='")
        literal.SetStaticString(2, "' onclick=""javascript:return false;"" />" & vbCrLf & "                                            ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control84
        Return literal
    End Function

    Public Sub __DataBind__control84(sender As Object, e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        ' A row gets the pending icon when PTC_GIVEN is "N" or "R" or when PTC_OMIT is "Y"; any
        ' other row gets the green confirmation icon. Or does not short-circuit, so all three
        ' comparisons run. The title uses a narrower test, because only "N" gives "Pending". A row
        ' with PTC_GIVEN "R" therefore shows the pending icon with the title "Marked". Both
        ' branches are fixed strings, so no row data reaches this markup.
        literal.SetDataBoundString(0, Convert.ToString(IIf(container.DataItem("PTC_GIVEN") = "N" Or container.DataItem("PTC_GIVEN") = "R" Or container.DataItem("PTC_OMIT") = "Y", "../img/pending.png", "../Img/ConfirmGreen.png"), CultureInfo.CurrentCulture))
        literal.SetDataBoundString(1, Convert.ToString(IIf(container.DataItem("PTC_GIVEN") = "N", "Pending", "Marked"), CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As ImageButton
        Dim button As New ImageButton()
        ' ApplyStyleSheetSkin(Me) applies any ImageButton skin from the page's stylesheet theme
        ' first. The properties set below come after it, so they win over the skin.
        button.ApplyStyleSheetSkin(Me)
        ' display:none hides the button, but it is still rendered and can still post back. The
        ' visible icon beside it shows the same image and tooltip.
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 2px; width: 14px; height: 14px; display: none;")
        ' Inside a repeater, the button's click bubbles up as the Repeater's ItemCommand with this
        ' CommandName. That is how a handler tells this action apart from other row commands.
        button.CommandName = "Given"
        button.CssClass = "NewButton listingBtn"
        button.ID = "ListingEdit"
        AddHandler button.DataBinding, AddressOf __DataBinding__control85
        Return button
    End Function

    Public Sub __DataBinding__control85(sender As Object, e As EventArgs)
        Dim button As ImageButton = CType(sender, ImageButton)
        Dim container As RepeaterItem = CType(button.BindingContainer, RepeaterItem)
        button.ImageUrl = Convert.ToString(IIf(container.DataItem("PTC_GIVEN") = "N" Or container.DataItem("PTC_GIVEN") = "R" Or container.DataItem("PTC_OMIT") = "Y", "../img/pending.png", "../Img/ConfirmGreen.png"), CultureInfo.CurrentCulture)
        button.ToolTip = Convert.ToString(IIf(container.DataItem("PTC_GIVEN") = "N", "Pending", "Marked"), CultureInfo.CurrentCulture)
        ' RowSlno becomes the CommandArgument, so the ItemCommand handler receives it as a string
        ' that identifies the clicked row. The image and tooltip tests copy those of the visible
        ' icon, so the two must be changed together.
        button.CommandArgument = Convert.ToString(container.DataItem("RowSlno"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control83() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 1px;")
        ' The server ID only has to be unique within one repeater item, because each item is its
        ' own naming container. That is why every row can reuse this ID.
        cell.ID = "trGivenRowId"
        Dim literal As DataBoundLiteralControl = __BuildControl__control84()
        Dim button As ImageButton
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        button = __BuildControl__control85()
        parser.AddParsedSubObject(button)
        ' Children are added in the order icon markup, hidden button, trailing whitespace, and
        ' they render in that same order inside the cell.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control87() As HtmlInputText
        Dim input As New HtmlInputText()
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtGivenTime"
        CType(input, IAttributeAccessor).SetAttribute("class", "classmarkTime PrevDefault Mandatory")
        CType(input, IAttributeAccessor).SetAttribute("style", "width:88%;")
        AddHandler input.DataBinding, AddressOf __DataBinding__control87
        Return input
    End Function

    Public Sub __DataBinding__control87(sender As Object, e As EventArgs)
        Dim input As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(input.BindingContainer, RepeaterItem)
        ' The text box shows GivenTime24 when the page's hdnDrugMarking24Hrs field holds "True",
        ' and GivenTime otherwise. Because IIf is used, both columns are read whichever one is
        ' shown.
        input.Value = Convert.ToString(IIf(hdnDrugMarking24Hrs.Value = "True", container.DataItem("GivenTime24"), container.DataItem("GivenTime")), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control88() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnAltTime"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control88
        Return hidden
    End Function

    Public Sub __DataBinding__control88(sender As Object, e As EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        ' Unlike the text box, this hidden field always holds GivenTime whatever the 24-hour
        ' setting is. The posted form therefore carries that value next to whatever the user
        ' types.
        hidden.Value = Convert.ToString(container.DataItem("GivenTime"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control86() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "text-align:left;")
        Dim input As HtmlInputText
        Dim hidden As HtmlInputHidden
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        input = __BuildControl__control87()
        parser.AddParsedSubObject(input)
        ' The literals between the controls only add whitespace to the markup, so the text box and
        ' the hidden field are siblings in the same cell.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                               " & vbCrLf & "                                            "))
        hidden = __BuildControl__control88()
        parser.AddParsedSubObject(hidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control90() As HtmlInputCheckBox
        Dim checkBox As New HtmlInputCheckBox()
        CType(checkBox, IAttributeAccessor).SetAttribute("type", "checkbox")
        checkBox.ID = "chkDblVerif"
        CType(checkBox, IAttributeAccessor).SetAttribute("class", "ChkDblVerifClass")
        CType(checkBox, IAttributeAccessor).SetAttribute("title", "Authenticate")
        AddHandler checkBox.DataBinding, AddressOf __DataBinding__control90
        Return checkBox
    End Function

    Public Sub __DataBinding__control90(sender As Object, e As EventArgs)
        Dim checkBox As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
        Dim container As RepeaterItem = CType(checkBox.BindingContainer, RepeaterItem)
        ' Only an exact "N" in DblVerifChk leaves the box unchecked. Any other value checks it,
        ' including "Y" or an empty string.
        checkBox.Checked = CBool(IIf(container.DataItem("DblVerifChk") = "N", False, True))
        ' The checkbox stays visible unless both DblVerifReq and ControlledDrug are "N"; for
        ' example, "N" with "Y" keeps it shown. A control with Visible set to False is not
        ' rendered at all, so no value for it is posted with the form.
        checkBox.Visible = CBool(IIf(container.DataItem("DblVerifReq") = "N" And container.DataItem("ControlledDrug") = "N", False, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control89() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "text-align:left;")
        Dim checkBox As HtmlInputCheckBox
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        checkBox = __BuildControl__control90()
        parser.AddParsedSubObject(checkBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control92() As HtmlImage
        Dim image As New HtmlImage()
        image.ID = "ImgOmit"
        CType(image, IAttributeAccessor).SetAttribute("style", "width: 14px; height: 14px;")
        CType(image, IAttributeAccessor).SetAttribute("class", "NewButton tdListingEdit")
        ' As with the status icon, onclick returns false, so clicking this image causes no
        ' navigation or postback by itself.
        CType(image, IAttributeAccessor).SetAttribute("onclick", "javascript:return false;")
        ' The image's row-specific values are set in __DataBinding__control92, which runs when the
        ' repeater item is bound.
        AddHandler image.DataBinding, AddressOf __DataBinding__control92
        Return image
    End Function

End Class
End Namespace
