Namespace ASP
Partial Public Class ns_drugmarking_aspx
    Inherits Global.NS_DrugMarking

    ''' <summary>
    ''' Fills the hidden input from the PTC_OMITOLD entry of the row that is currently binding. The
    ''' sender is the input itself, and its BindingContainer must be a RepeaterItem, otherwise the
    ''' CType throws InvalidCastException. DataItem is typed Object, so DataItem("PTC_OMITOLD") is
    ''' resolved at run time through the row object's default indexer, and a row without that key
    ''' fails at this point rather than at compile time.
    ''' </summary>
    Public Sub __DataBinding__control53(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString with an IFormatProvider returns an empty string for Nothing and for
        ' DBNull, so a missing value yields an empty input value instead of an exception.
        ' CurrentCulture decides how numbers and dates become text. For example, a decimal 1.5
        ' becomes "1,5" under a culture that uses a comma separator, which matters to any code
        ' that parses the value back.
        target.Value = System.Convert.ToString(Container.DataItem("PTC_OMITOLD"),System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden input with ID hdnOmitTime. DebuggerNonUserCode makes the debugger step
    ''' over this builder, so to debug the value, break in the DataBinding handler it hooks instead.
    ''' The builder only creates and wires the control. Its value stays unset until DataBind reaches
    ''' the control and the handler runs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control54() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden


        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ' The type attribute is set through IAttributeAccessor, the same path that attributes
        ' written in markup take. It therefore renders with the control's other attributes, in the
        ' form the markup declared them.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Every row gets an input with this same ID. RepeaterItem is a naming container, so the
        ' rendered client id is prefixed per item and stays unique on the page. Server code must
        ' look the input up with FindControl on the item, not on the page.
        __ctrl.ID = "hdnOmitTime"

        ' This handler is the only thing that ever sets the input's value. If the hook is removed,
        ' the input renders with no value. The control must also be in the tree before DataBind
        ' runs, or the handler never fires.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control54

        Return __ctrl
    End Function


    ''' <summary>
    ''' Sets the hdnOmitTime input from the row's PTD_OMITTIME entry. It uses the same steps as the
    ''' other hidden-input handlers: cast the sender, take the RepeaterItem binding container, index
    ''' DataItem by key and convert with CurrentCulture. A date value is therefore written in the
    ''' culture's short date and time pattern.
    ''' </summary>
    Public Sub __DataBinding__control54(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Container.DataItem("PTD_OMITTIME"),System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden input with ID hdnOmiUsCode and hooks its binding handler. Any code that
    ''' looks this input up by ID must match this exact spelling.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control55() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden


        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID differs from the PTC_OMITUSCODE key it is bound to. Renaming either one does not
        ' update the other.
        __ctrl.ID = "hdnOmiUsCode"

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control55

        Return __ctrl
    End Function


    ''' <summary>
    ''' Copies PTC_OMITUSCODE from the current row into hdnOmiUsCode. As in the other handlers, a
    ''' null or DBNull value becomes an empty string, and a missing key throws while the item binds.
    ''' </summary>
    Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Container.DataItem("PTC_OMITUSCODE"),System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden input with ID hdnSOS, whose value comes from PDC_SOS when it data-binds.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control56() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden


        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnSOS"

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control56

        Return __ctrl
    End Function


    ''' <summary>
    ''' Writes the PDC_SOS value of the binding row into hdnSOS, converted to text with
    ''' CurrentCulture. A non-string value such as a number or a boolean reaches the input in its
    ''' culture-formatted text form.
    ''' </summary>
    Public Sub __DataBinding__control56(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Container.DataItem("PDC_SOS"),System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden input with ID hdnExternalMedicineCode. Its DataBinding handler reads
    ''' EMN_CODE from the row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control57() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden


        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnExternalMedicineCode"

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control57

        Return __ctrl
    End Function


    ''' <summary>
    ''' Sets hdnExternalMedicineCode from the row's EMN_CODE. This is the last hidden input that the
    ''' left-aligned cell adds before its row-number text.
    ''' </summary>
    Public Sub __DataBinding__control57(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Container.DataItem("EMN_CODE"),System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the literal that prints the row's RowSlno value. It is the final child of the
    ''' left-aligned cell that holds the hidden inputs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control58() As System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl


        ' The arguments (2, 1) reserve two static pieces and one data-bound slot. On render these
        ' alternate as static 0, bound 0, static 1. With RowSlno = 7, the output is a line break
        ' and spaces, then "7", then two line breaks with spaces. A SetStaticString index of 2 or
        ' more, or a SetDataBoundString index of 1 or more, would be out of range.
        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")
        __ctrl.SetStaticString(1, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")

        ' Until this handler runs, the data-bound slot holds nothing, so only the surrounding
        ' whitespace would render.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control58

        Return __ctrl
    End Function


    ''' <summary>
    ''' Puts RowSlno into the literal's single data-bound slot, between its two static whitespace
    ''' pieces. The value is written into the cell's markup as plain text next to the hidden inputs.
    ''' </summary>
    Public Sub __DataBind__control58(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl

        target = CType(sender,System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("RowSlno"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds a left-aligned td that carries a row's hidden inputs and its row number. It calls the
    ''' builders control22 through control57, which return 36 HtmlInputHidden controls, and adds
    ''' them in that order. Whitespace literals separate them, and the RowSlno literal from
    ''' control58 goes last. The order of the AddParsedSubObject calls is the order in which the
    ''' children render.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control21() As System.Web.UI.HtmlControls.HtmlTableCell

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell


        ' Passing "td" to the HtmlTableCell constructor makes it render as a data cell rather than
        ' a header cell.
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align:left")
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        ' Each input is created by its builder and added at once. The input therefore joins the
        ' cell's child collection, and so the item's binding tree, before any DataBind call
        ' reaches it.
        Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control22()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl1)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control23()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl2)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control24()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl3)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control25()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl4)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control26()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl5)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl6 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control27()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl6)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl7 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control28()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl7)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl8 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control29()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl8)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl9 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control30()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl9)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl10 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control31()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl10)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl11 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control32()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl11)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl12 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control33()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl12)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl13 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control34()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl13)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl14 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control35()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl14)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl15 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control36()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl15)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl16 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control37()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl16)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl17 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control38()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl17)
        ' Some separators hold two line breaks or extra spaces. They only change the whitespace of
        ' the emitted markup and do not affect the order or number of inputs.
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl18 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control39()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl18)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                             "))
        Dim __ctrl19 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control40()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl19)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl20 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control41()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl20)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                           " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl21 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control42()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl21)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl22 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control43()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl22)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl23 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control44()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl23)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl24 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control45()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl24)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl25 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control46()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl25)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl26 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control47()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl26)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl27 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control48()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl27)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl28 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control49()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl28)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl29 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control50()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl29)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl30 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control51()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl30)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl31 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control52()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl31)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl32 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control53()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl32)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl33 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control54()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl33)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl34 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control55()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl34)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl35 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control56()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl35)
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        ' No separator literal follows this last input. The row-number literal's first static
        ' piece already starts with a line break and indentation, which takes its place.
        Dim __ctrl36 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control57()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl36)
        ' A DataBoundLiteralControl rather than a plain literal is used here, because the row
        ' number must be filled in during DataBind for each item.
        Dim __ctrl37 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control58()
        CType(__ctrl,System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl37)

        Return __ctrl
    End Function


    ''' <summary>
    ''' Builds the literal that shows a row's date and time inside the tdTimeItem cell. It has two
    ''' static whitespace pieces around one data-bound slot.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control60() As System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl


        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                ")
        __ctrl.SetStaticString(1, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control60

        Return __ctrl
    End Function


    ''' <summary>
    ''' Chooses which date column to show from the page-level hidden field hdnDrugMarking24Hrs. When
    ''' its Value equals "True", PTD_DATE24HRS is shown; otherwise PTD_DATETIME is shown. For
    ''' example, "True" with PTD_DATE24HRS = "14:30" prints 14:30, and "False" or an empty value
    ''' prints the PTD_DATETIME entry instead.
    ''' </summary>
    Public Sub __DataBind__control60(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl

        target = CType(sender,System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' IIf is a function, so both DataItem lookups run before it picks one. Every row must
        ' contain both PTD_DATE24HRS and PTD_DATETIME, or binding throws even for the column that
        ' is not shown. hdnDrugMarking24Hrs must hold its intended value before the repeater
        ' binds, because the choice is fixed at binding time for each row.
        target.SetDataBoundString(0, System.Convert.ToString(IIf((hdnDrugMarking24Hrs.Value = "True"), Container.DataItem("PTD_DATE24HRS"), Container.DataItem("PTD_DATETIME")),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the tdTimeItem cell with white-space: normal, so long date text can wrap. Its only
    ''' child is the date literal from control60, so the cell's content is that literal's whitespace
    ''' and the chosen date text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control59() As System.Web.UI.HtmlControls.HtmlTableCell

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell


        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align:left;white-space: normal;")
        ' tdTimeItem repeats in every item. Like the hidden inputs, it gets a unique client id
        ' through the RepeaterItem naming container.
        __ctrl.ID = "tdTimeItem"
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control60()
        CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function


    ''' <summary>
    ''' Builds a literal that wraps the row's PtNo value in a label element. Static piece 0 opens
    ''' the label and static piece 1 closes it, so the bound value renders between them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control62() As System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl


        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <label>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                ")
        __ctrl.SetStaticString(1, "</label>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control62

        Return __ctrl
    End Function


    ''' <summary>
    ''' Fills the label with PtNo, converted with CurrentCulture. A DBNull PtNo renders as an empty
    ''' label.
    ''' </summary>
    Public Sub __DataBind__control62(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl

        target = CType(sender,System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("PtNo"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the left-aligned tdPtNoItem cell. It holds only the PtNo label literal from
    ''' control62.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control61() As System.Web.UI.HtmlControls.HtmlTableCell

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell


        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align:left;")
        __ctrl.ID = "tdPtNoItem"
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control62()
        CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function


    ''' <summary>
    ''' Builds the label literal for the row's PTC_PTNAME value. It has the same two-piece layout as
    ''' the PtNo label.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control64() As System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl


        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <label>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                ")
        __ctrl.SetStaticString(1, "</label>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control64

        Return __ctrl
    End Function


    ''' <summary>
    ''' Writes PTC_PTNAME into the label slot. The text is placed between the label tags exactly as
    ''' Convert.ToString returns it.
    ''' </summary>
    Public Sub __DataBind__control64(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl

        target = CType(sender,System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("PTC_PTNAME"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the left-aligned tdPtNameItem cell around the PTC_PTNAME label literal from
    ''' control64.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control63() As System.Web.UI.HtmlControls.HtmlTableCell

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell


        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align:left;")
        __ctrl.ID = "tdPtNameItem"
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control64()
        CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function


    ''' <summary>
    ''' Builds the label literal for the row's category value. The key is looked up as the
    ''' lower-case string "category".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control66() As System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl


        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <label>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                ")
        __ctrl.SetStaticString(1, "</label>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control66

        Return __ctrl
    End Function


    ''' <summary>
    ''' Fills the category label from DataItem("category"). Whether a different-case key also
    ''' matches depends on the row object's indexer, so keep the key spelled as the data source
    ''' provides it.
    ''' </summary>
    Public Sub __DataBind__control66(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl

        target = CType(sender,System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("category"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the left-aligned tdCategory cell around the category label literal from control66.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control65() As System.Web.UI.HtmlControls.HtmlTableCell

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell


        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align:left;")
        __ctrl.ID = "tdCategory"
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control66()
        CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function


    ''' <summary>
    ''' Builds the medicine literal. It holds a label with ITC_DESC, then a hidden info image whose
    ''' data attributes carry PDC_SLNO, IT_CODE and IP_NO, then two optional marker spans.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control68() As System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl


        ' The arguments (7, 6) give seven static pieces around six data-bound slots, rendered as
        ' static 0, bound 0, static 1, and so on up to static 6. Adding a slot means raising both
        ' counts and re-splitting the static text, or the pieces no longer line up with the
        ' attributes they close.
        __ctrl = New System.Web.UI.DataBoundLiteralControl(7, 6)
        __ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <label>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                ")
        ' This piece closes the label and opens the img tag. It ends inside data-pdcslno=' so that
        ' bound slot 1 becomes the attribute value and static piece 2 closes it with a quote. A
        ' value that itself contains a single quote would therefore end the attribute early.
        __ctrl.SetStaticString(1, "</label>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <img src='../img/info.png' class=""ClassMedInfo"" data-pdcslno='")
        __ctrl.SetStaticString(2, "'" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                data-itcode='")
        __ctrl.SetStaticString(3, "' data-ipno='")
        ' The img is rendered with display: none, so it is present in the markup but not visible
        ' unless something on the client changes its style. The HR marker from slot 4 follows
        ' directly after the tag.
        __ctrl.SetStaticString(4, "'" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                style=""display: none"" />" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")
        __ctrl.SetStaticString(5, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")
        __ctrl.SetStaticString(6, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control68

        Return __ctrl
    End Function


    ''' <summary>
    ''' Fills all six slots from the current row: ITC_DESC for the label, PDC_SLNO, IT_CODE and
    ''' IP_NO for the img data attributes, then the two marker spans. Each key is read through the
    ''' late-bound DataItem indexer, so any missing key fails binding for the whole row.
    ''' </summary>
    Public Sub __DataBind__control68(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl

        target = CType(sender,System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("ITC_DESC"),System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("PDC_SLNO"),System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, System.Convert.ToString(Container.DataItem("IT_CODE"),System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, System.Convert.ToString(Container.DataItem("IP_NO"),System.Globalization.CultureInfo.CurrentCulture))
        ' Slot 4 gets the red HR span only when DblVerifReq compares equal to "Y". Any other value
        ' yields an empty string, so nothing is rendered there. For example, "Y" renders the span
        ' right after the img tag, while "N" renders nothing. The comparison is late-bound because
        ' DataItem is Object.
        target.SetDataBoundString(4, System.Convert.ToString(IIf(Container.DataItem("DblVerifReq") = "Y", "<span class='Legend LGShadow Priority' style='float:none;background-color:red;color:white;width:12px;height:8px;font-size:8px;font-weight:bold;padding:1px;'>HR</span>", ""),System.Globalization.CultureInfo.CurrentCulture))
        ' Slot 5 applies the same rule to ControlledDrug, rendering the CD span for "Y" and an
        ' empty string otherwise. With both flags set to "Y", the HR span is followed by
        ' whitespace and then the CD span.
        target.SetDataBoundString(5, System.Convert.ToString(IIf(Container.DataItem("ControlledDrug") = "Y", "<span class='Legend LGShadow Priority' style='float:none;background-color:red;color:white;width:12px;height:8px;font-size:8px;font-weight:bold;padding:1px;'>CD</span>", ""),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the tdMedicineItem cell around the medicine literal from control68. white-space:
    ''' normal and word-break: break-word let long drug descriptions wrap inside the cell instead of
    ''' widening the table.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control67() As System.Web.UI.HtmlControls.HtmlTableCell

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell


        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align:left; white-space: normal; word-break: break-word;")
        __ctrl.ID = "tdMedicineItem"
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control68()
        CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function


    ''' <summary>
    ''' Builds the label literal for the row's MedStrength value. Its static pieces give it the same
    ''' two-piece layout as the PtNo, name and category labels.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control70() As System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl


        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <label>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                ")
        __ctrl.SetStaticString(1, "</label>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control70

        Return __ctrl
    End Function


    ''' <summary>
    ''' Puts MedStrength into the label slot, converted with CurrentCulture. A numeric strength is
    ''' therefore formatted with the culture's decimal separator.
    ''' </summary>
    Public Sub __DataBind__control70(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl

        target = CType(sender,System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("MedStrength"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

End Class
End Namespace
