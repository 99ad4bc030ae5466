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
    ''' Builds the controls for one data row of a Repeater on the drug-marking page: an omit cell, a
    ''' reject cell and a remarks-icon cell, plus plain hidden cells and a remarks text area with
    ''' its hidden flag. Each build function creates one control and sets its fixed attributes.
    ''' Those whose output depends on the row also attach a DataBinding handler, which reads fields
    ''' such as PTC_OMIT, PTC_GIVEN, RowSlno, PtcGivenRemarks and chkRemarkChange from the row's
    ''' DataItem. __BuildControl__control20 adds the row's cells in column order, and
    ''' __BuildControl__control19 wraps them in the row. Every handler casts BindingContainer to
    ''' RepeaterItem, so these controls only bind correctly inside a Repeater item. For this image,
    ''' PTC_OMIT "Y" gives omitGreen.png with title "Omitted", and any other value gives omit.png
    ''' with title "Omit".
    ''' </summary>
    Public Sub __DataBinding__control92(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As RepeaterItem
        Dim target As HtmlImage = CType(sender, HtmlImage)
        item = CType(target.BindingContainer, RepeaterItem)
        target.Src = Convert.ToString(IIf(item.DataItem("PTC_OMIT") = "Y", "../Img/omitGreen.png", "../Img/omit.png"), CultureInfo.CurrentCulture)
        CType(target, IAttributeAccessor).SetAttribute("title", Convert.ToString(IIf(item.DataItem("PTC_OMIT") = "Y", "Omitted", "Omit"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the omit command button for the row; a click reaches the Repeater's ItemCommand with
    ''' CommandName "Omit" and the CommandArgument set during binding.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control93() As ImageButton
        Dim button As ImageButton = New ImageButton()
        ' The page's stylesheet-theme skin is applied first, so the explicit style, CSS class and
        ' tooltip set below override any skin values.
        button.ApplyStyleSheetSkin(Me)
        ' The inline display:none keeps this button out of sight in the rendered row, while the
        ' image from __BuildControl__control92 stays visible.
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 2px; width: 14px; height: 14px; display: none;")
        button.CommandName = "Omit"
        button.CssClass = "NewButton listingBtn"
        button.ID = "BtnOmit"
        button.ToolTip = "Rejected"
        AddHandler button.DataBinding, AddressOf Me.__DataBinding__control93
        Return button
    End Function

    Public Sub __DataBinding__control93(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As RepeaterItem
        Dim target As ImageButton = CType(sender, ImageButton)
        ' The cast throws if the button is not inside a RepeaterItem, so this handler only works
        ' while the Repeater binds its items.
        item = CType(target.BindingContainer, RepeaterItem)
        ' This uses the same PTC_OMIT test as the visible image, so the hidden button's icon and
        ' the visible one always match for a given row.
        target.ImageUrl = Convert.ToString(IIf(item.DataItem("PTC_OMIT") = "Y", "../Img/omitGreen.png", "../Img/omit.png"), CultureInfo.CurrentCulture)
        ' RowSlno identifies the row on postback, so a value of 7 becomes the argument "7".
        ' Because Convert.ToString turns DBNull into an empty string, a missing RowSlno gives an
        ' empty argument.
        target.CommandArgument = Convert.ToString(item.DataItem("RowSlno"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control94() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        ' The type attribute is written explicitly, along with the rendering that HtmlInputHidden
        ' already does.
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnOmitted"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control94
        Return hidden
    End Function

    Public Sub __DataBinding__control94(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        item = CType(target.BindingContainer, RepeaterItem)
        ' The hidden field carries "Y" only when the row is omitted and is empty otherwise, so the
        ' omit state can be read back from the form without the images.
        target.Value = Convert.ToString(If(item.DataItem("PTC_OMIT") = "Y", "Y", ""), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Assembles the omit cell with ID trOmitRowId. AddParsedSubObject appends children in the
    ''' order called, so the cell renders the image, then the hidden button, then the hidden field,
    ''' with whitespace literals between them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control91() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        cell.ID = "trOmitRowId"
        Dim omitImage As HtmlImage
        Dim omitButton As ImageButton
        Dim omitHidden As HtmlInputHidden
        ' Children are added through IParserAccessor, the same path the page parser uses, so they
        ' join the cell's Controls collection.
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        omitImage = __BuildControl__control92()
        parser.AddParsedSubObject(omitImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        omitButton = __BuildControl__control93()
        parser.AddParsedSubObject(omitButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        omitHidden = __BuildControl__control94()
        parser.AddParsedSubObject(omitHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                        "))
        Return cell
    End Function

    ''' <summary>
    ''' Builds the visible reject icon, which is a plain image and not a server command control.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control96() As HtmlImage
        Dim image As HtmlImage = New HtmlImage()
        image.ID = "dummyRejectedBtn"
        CType(image, IAttributeAccessor).SetAttribute("style", "width: 14px; height: 14px;")
        CType(image, IAttributeAccessor).SetAttribute("class", "NewButton tdListingEdit")
        ' The inline handler returns false, so a click on the image cancels the browser's default
        ' action and never posts back by itself.
        CType(image, IAttributeAccessor).SetAttribute("onclick", "javascript:return false;")
        AddHandler image.DataBinding, AddressOf Me.__DataBinding__control96
        Return image
    End Function

    Public Sub __DataBinding__control96(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As RepeaterItem
        Dim target As HtmlImage = CType(sender, HtmlImage)
        item = CType(target.BindingContainer, RepeaterItem)
        ' PTC_GIVEN "R" gives rejectGreen.png with title "Rejected"; any other value, including an
        ' empty one, gives reject.png with title "Reject".
        target.Src = Convert.ToString(IIf(item.DataItem("PTC_GIVEN") = "R", "../Img/rejectGreen.png", "../Img/reject.png"), CultureInfo.CurrentCulture)
        CType(target, IAttributeAccessor).SetAttribute("title", Convert.ToString(IIf(item.DataItem("PTC_GIVEN") = "R", "Rejected", "Reject"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the hidden reject command button, which mirrors the omit button but raises
    ''' CommandName "Reject".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control97() As ImageButton
        Dim button As ImageButton = New ImageButton()
        button.ApplyStyleSheetSkin(Me)
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 2px; width: 14px; height: 14px; display: none;")
        button.CommandName = "Reject"
        button.CssClass = "NewButton listingBtn"
        button.ID = "RejectedBtn"
        button.ToolTip = "Rejected"
        AddHandler button.DataBinding, AddressOf Me.__DataBinding__control97
        Return button
    End Function

    Public Sub __DataBinding__control97(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As RepeaterItem
        Dim target As ImageButton = CType(sender, ImageButton)
        item = CType(target.BindingContainer, RepeaterItem)
        ' The same PTC_GIVEN test as the visible reject image keeps both icons consistent for the
        ' row.
        target.ImageUrl = Convert.ToString(IIf(item.DataItem("PTC_GIVEN") = "R", "../Img/rejectGreen.png", "../Img/reject.png"), CultureInfo.CurrentCulture)
        ' As with the omit button, RowSlno becomes the CommandArgument so that the ItemCommand
        ' handler can tell which row was rejected.
        target.CommandArgument = Convert.ToString(item.DataItem("RowSlno"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control98() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnRejected"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control98
        Return hidden
    End Function

    Public Sub __DataBinding__control98(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        item = CType(target.BindingContainer, RepeaterItem)
        ' The field holds "R" for a rejected row and an empty string otherwise, which mirrors the
        ' omit flag's "Y".
        target.Value = Convert.ToString(If(item.DataItem("PTC_GIVEN") = "R", "R", ""), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Assembles the reject cell trRejectRowId in the same order as the omit cell: image, hidden
    ''' button, hidden field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control95() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        cell.ID = "trRejectRowId"
        Dim rejectImage As HtmlImage
        Dim rejectButton As ImageButton
        Dim rejectHidden As HtmlInputHidden
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        rejectImage = __BuildControl__control96()
        parser.AddParsedSubObject(rejectImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        rejectButton = __BuildControl__control97()
        parser.AddParsedSubObject(rejectButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        rejectHidden = __BuildControl__control98()
        parser.AddParsedSubObject(rejectHidden)
        ' The trailing literal adds only line breaks and indentation to the markup and changes
        ' nothing on screen.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                          " & vbCrLf & "                                            " & vbCrLf & "                                            " & vbCrLf & "                                        "))
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control100() As DataBoundLiteralControl
        ' The arguments give two static strings and one data-bound string. The control renders
        ' static 0, bound 0, static 1, so the bound image tag sits between the two whitespace
        ' strings.
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, vbCrLf & "                                            ")
        literal.SetStaticString(1, vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control100
        Return literal
    End Function

    Public Sub __DataBind__control100(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        item = CType(target.BindingContainer, RepeaterItem)
        ' Only DBNull counts as missing. A null remark gives patientmessageRed.png, while any
        ' stored value, even an empty string, gives patientmessage.png. Both choices are fixed
        ' markup, so no row data enters this HTML.
        target.SetDataBoundString(0, Convert.ToString(IIf(Not IsDBNull(item.DataItem("PtcGivenRemarks")), "<img src='../Img/patientmessage.png' class='NewButton ShowRemark'  style='width:14px;height:14px' title='Remarks'>", "<img src='../Img/patientmessageRed.png' class='NewButton ShowRemark' style='width:14px;height:14px' title='Remarks'>"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Wraps the remarks-icon literal in a plain cell with no ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control99() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        Dim remarkLiteral As DataBoundLiteralControl = __BuildControl__control100()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(remarkLiteral)
        Return cell
    End Function

    ''' <summary>
    ''' Fills the row's cell collection, and the order of the Add calls sets the column order. The
    ''' omit, reject and remarks-icon cells are always the last three columns, so moving an Add call
    ''' here moves that column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Private Sub __BuildControl__control20(ByVal __ctrl As HtmlTableCellCollection)
        Dim cell21 As HtmlTableCell = __BuildControl__control21()
        __ctrl.Add(cell21)
        Dim cell75, cell77, cell79, cell81, cell83, cell86, cell89, cell91, cell95, cell99 As HtmlTableCell
        Dim cell59 As HtmlTableCell = __BuildControl__control59()
        __ctrl.Add(cell59)
        Dim cell61 As HtmlTableCell = __BuildControl__control61()
        __ctrl.Add(cell61)
        Dim cell63 As HtmlTableCell = __BuildControl__control63()
        __ctrl.Add(cell63)
        Dim cell65 As HtmlTableCell = __BuildControl__control65()
        __ctrl.Add(cell65)
        Dim cell67 As HtmlTableCell = __BuildControl__control67()
        __ctrl.Add(cell67)
        Dim cell69 As HtmlTableCell = __BuildControl__control69()
        __ctrl.Add(cell69)
        Dim cell71 As HtmlTableCell = __BuildControl__control71()
        __ctrl.Add(cell71)
        Dim cell73 As HtmlTableCell = __BuildControl__control73()
        __ctrl.Add(cell73)
        cell75 = __BuildControl__control75()
        __ctrl.Add(cell75)
        cell77 = __BuildControl__control77()
        __ctrl.Add(cell77)
        cell79 = __BuildControl__control79()
        __ctrl.Add(cell79)
        cell81 = __BuildControl__control81()
        __ctrl.Add(cell81)
        cell83 = __BuildControl__control83()
        __ctrl.Add(cell83)
        cell86 = __BuildControl__control86()
        __ctrl.Add(cell86)
        cell89 = __BuildControl__control89()
        __ctrl.Add(cell89)
        cell91 = __BuildControl__control91()
        __ctrl.Add(cell91)
        cell95 = __BuildControl__control95()
        __ctrl.Add(cell95)
        cell99 = __BuildControl__control99()
        __ctrl.Add(cell99)
    End Sub

    ''' <summary>
    ''' Creates the data row tdRow with class trData and fills it through __BuildControl__control20.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control19() As HtmlTableRow
        Dim row As HtmlTableRow = New HtmlTableRow()
        ' Setting TemplateControl ties the row to this page as the template that owns it.
        row.TemplateControl = Me
        row.ID = "tdRow"
        CType(row, IAttributeAccessor).SetAttribute("class", "trData")
        __BuildControl__control20(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' This function and the ones that follow it through __BuildControl__control118 each return an
    ''' empty td hidden by display:none. They have no ID, content or binding handler, so they add
    ''' columns that never show.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control103() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control104() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control105() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control106() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control107() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control108() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control109() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control110() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control111() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control112() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control113() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control114() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control115() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control116() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control117() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control118() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return cell
    End Function

    ''' <summary>
    ''' Builds the literal that holds the remark text inside the text area.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control122() As DataBoundLiteralControl
        ' With one static slot that is never set and one data-bound slot, only the bound remark
        ' text renders.
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control122
        Return literal
    End Function

    Public Sub __DataBind__control122(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        item = CType(target.BindingContainer, RepeaterItem)
        ' Encoding matters because this text is emitted raw between the textarea tags, where a
        ' remark containing "</textarea>" would otherwise close the element. For example, "a<b"
        ' renders as "a&lt;b", and the browser shows it as a<b. A DBNull remark becomes an empty
        ' string, which leaves the area empty so the placeholder shows.
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("PtcGivenRemarks"), CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Builds the editable remarks area txtAreaRemarks, which is pre-filled with the row's
    ''' PtcGivenRemarks through the literal added as its only child.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control121() As HtmlTextArea
        Dim textArea As HtmlTextArea = New HtmlTextArea()
        textArea.ID = "txtAreaRemarks"
        ' The 500-character limit is an HTML attribute that the browser applies while the user
        ' types.
        CType(textArea, IAttributeAccessor).SetAttribute("maxlength", "500")
        CType(textArea, IAttributeAccessor).SetAttribute("style", "width: 99%; resize: none;")
        CType(textArea, IAttributeAccessor).SetAttribute("class", "txtRemarkChangeEffect")
        CType(textArea, IAttributeAccessor).SetAttribute("placeholder", "Remarks")
        Dim remarkLiteral As DataBoundLiteralControl = __BuildControl__control122()
        Dim parser As IParserAccessor = textArea
        ' Adding the literal as a parsed child makes it the text area's content, so binding the
        ' row fills in the current remark.
        parser.AddParsedSubObject(remarkLiteral)
        Return textArea
    End Function

    ''' <summary>
    ''' Builds the hidden field hdnChkChangeRemark, which carries the row's chkRemarkChange value
    ''' next to the remarks area.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Private Function __BuildControl__control123() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnChkChangeRemark"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control123
        Return hidden
    End Function

    Public Sub __DataBinding__control123(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        item = CType(target.BindingContainer, RepeaterItem)
        ' The value is copied as text. A DBNull chkRemarkChange becomes an empty string, so the
        ' field is always present but may be blank.
        target.Value = Convert.ToString(item.DataItem("chkRemarkChange"), CultureInfo.CurrentCulture)
    End Sub

End Class
End Namespace
