' Builds part of the drug-marking page's control tree in code. The tree includes a div that holds
' the rptr_DrugMarking repeater, whose item template emits an item row and then a hidden remark
' row. It also builds a set of table cells whose literals are filled per repeater item from
' vital-sign columns. Each builder creates one control, sets its attributes and appends its
' children through IParserAccessor.AddParsedSubObject, so the call order inside a builder is the
' order the markup renders in. Each DataBoundLiteralControl registers a DataBinding handler that
' runs when the repeater binds, reads named fields of the current RepeaterItem.DataItem and writes
' formatted text into the literal's bound slots, blanking zero readings and Fahrenheit values of
' 32 or less.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class ns_drugmarking_aspx
        Inherits Global.NS_DrugMarking

        ''' <summary>
        ''' Builds the remark container div. Its children are the control from
        ''' __BuildControl__control121, then the one from __BuildControl__control123, with
        ''' whitespace literals around them so the rendered markup keeps its layout. The div's ID is
        ''' repeated in every repeater item, so the item's naming container is what makes each
        ''' rendered id distinct.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control120() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            __ctrl.ID = "divReMarkingDiv"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "ClassDivReMarkingRow")
            Dim remarkText As HtmlTextArea
            Dim remarkHidden As HtmlInputHidden
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            remarkText = Me.__BuildControl__control121()
            __parser.AddParsedSubObject(remarkText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            remarkHidden = Me.__BuildControl__control123()
            __parser.AddParsedSubObject(remarkHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Wraps the remark div in a single cell. ColSpan 16 lets that one cell stretch across
        ''' sixteen columns of the table layout instead of adding separate cells.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control119() As HtmlTableCell
            Dim __ctrl As HtmlTableCell = New HtmlTableCell("td")
            __ctrl.ColSpan = 16
            Dim remarkDiv As HtmlGenericControl
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            remarkDiv = Me.__BuildControl__control120()
            __parser.AddParsedSubObject(remarkDiv)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills the remark row's cell collection in a fixed order: the sixteen cells from
        ''' __BuildControl__control103 through __BuildControl__control118, then the spanning remark
        ''' cell from __BuildControl__control119. Reordering these Add calls reorders the rendered
        ''' columns.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control102(ByVal __ctrl As HtmlTableCellCollection)
            Dim cell1 As HtmlTableCell = Me.__BuildControl__control103()
            __ctrl.Add(cell1)
            Dim cell10, cell11, cell12, cell13, cell14, cell15, cell16, cell17 As HtmlTableCell
            Dim cell2 As HtmlTableCell = Me.__BuildControl__control104()
            __ctrl.Add(cell2)
            Dim cell3 As HtmlTableCell = Me.__BuildControl__control105()
            __ctrl.Add(cell3)
            Dim cell4 As HtmlTableCell = Me.__BuildControl__control106()
            __ctrl.Add(cell4)
            Dim cell5 As HtmlTableCell = Me.__BuildControl__control107()
            __ctrl.Add(cell5)
            Dim cell6 As HtmlTableCell = Me.__BuildControl__control108()
            __ctrl.Add(cell6)
            Dim cell7 As HtmlTableCell = Me.__BuildControl__control109()
            __ctrl.Add(cell7)
            Dim cell8 As HtmlTableCell = Me.__BuildControl__control110()
            __ctrl.Add(cell8)
            Dim cell9 As HtmlTableCell = Me.__BuildControl__control111()
            __ctrl.Add(cell9)
            cell10 = Me.__BuildControl__control112()
            __ctrl.Add(cell10)
            cell11 = Me.__BuildControl__control113()
            __ctrl.Add(cell11)
            cell12 = Me.__BuildControl__control114()
            __ctrl.Add(cell12)
            cell13 = Me.__BuildControl__control115()
            __ctrl.Add(cell13)
            cell14 = Me.__BuildControl__control116()
            __ctrl.Add(cell14)
            cell15 = Me.__BuildControl__control117()
            __ctrl.Add(cell15)
            cell16 = Me.__BuildControl__control118()
            __ctrl.Add(cell16)
            cell17 = Me.__BuildControl__control119()
            __ctrl.Add(cell17)
        End Sub

        ''' <summary>
        ''' Creates the remark row. It uses the trMedRemarks class and carries an inline display:
        ''' none, so it renders hidden until something on the client changes that style. Its cells
        ''' are added directly to the row's Cells collection rather than through the parser.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control101() As HtmlTableRow
            Dim __ctrl As HtmlTableRow = New HtmlTableRow()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "trMedRemarks")
            __ctrl.ID = "trRemarkRowId"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
            Me.__BuildControl__control102(__ctrl.Cells)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Item template body for the repeater. For every data item it appends the row returned by
        ''' __BuildControl__control19 first and the hidden remark row second, so each record renders
        ''' as an item row immediately followed by its own remark row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As Control)
            Dim itemRow, remarkRow As HtmlTableRow
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            itemRow = Me.__BuildControl__control19()
            __parser.AddParsedSubObject(itemRow)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            remarkRow = Me.__BuildControl__control101()
            __parser.AddParsedSubObject(remarkRow)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        End Sub

        ''' <summary>
        ''' Footer template body. It emits only the closing tbody and table tags, so the output is
        ''' well-formed HTML only if the matching opening tags were written before the items.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control124(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </tbody> " & vbCrLf & "                                    </table>" & vbCrLf & "                                "))
        End Sub

        ''' <summary>
        ''' Creates the repeater and stores it in the rptr_DrugMarking field, which lets page code
        ''' set its data source and bind it. The header, item and footer templates are compiled
        ''' delegates that the repeater invokes to build each section at bind time.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlrptr_DrugMarking() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            Me.rptr_DrugMarking = __ctrl
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control18))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control124))
            __ctrl.ID = "rptr_DrugMarking"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Creates the outer div and stores it in divDrugMarkingTable. Its inline style hides
        ''' vertical overflow and pulls the block up by 10 pixels. The repeater is its only
        ''' non-whitespace child.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivDrugMarkingTable() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divDrugMarkingTable = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divDrugMarkingTable"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "overflow-y: hidden;margin-top:-10px;")
            Dim drugRepeater As Repeater
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            drugRepeater = Me.__BuildControlrptr_DrugMarking()
            __parser.AddParsedSubObject(drugRepeater)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Creates a label element with the ID lblTempUnit whose only content is the literal text
        ''' Temp plus surrounding whitespace.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control126() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblTempUnit"
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        Temp" & vbCrLf & "                                                    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Template body that places the Temp label between two blocks of static markup. Those
        ''' blocks are read from the page's resource-based literal storage by the offset and length
        ''' arguments instead of being held as inline strings.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control125(ByVal __ctrl As Control)
            Dim tempLabel As HtmlGenericControl
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4102, 678, True))
            tempLabel = Me.__BuildControl__control126()
            __parser.AddParsedSubObject(tempLabel)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4780, 1349, True))
        End Sub

        ''' <summary>
        ''' The literal has two static strings and one bound slot, rendered as static 0, bound 0,
        ''' static 1. The handler below fills the single bound slot.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control131() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control131
            Return __ctrl
        End Function

        ''' <summary>
        ''' Formats the row's VTD_DATE as a two-digit day, the abbreviated month name, a four-digit
        ''' year and a 12-hour time with an AM/PM designator. DateTime.ToString with no provider
        ''' uses the current culture, so month names and designators follow that culture. CDate
        ''' throws on a DBNull value, so every bound row needs a date. The outer Convert.ToString
        ''' only passes the string through.
        ''' </summary>
        Public Sub __DataBind__control131(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(CDate(Container.DataItem("VTD_DATE")).ToString("dd MMM yyyy hh:mm tt"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Centered, non-wrapping header-styled cell whose sole content is the date literal, so
        ''' long dates stay on one line.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control130() As HtmlTableCell
            Dim __ctrl As HtmlTableCell = New HtmlTableCell("td")
            __ctrl.Align = "center"
            __ctrl.NoWrap = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
            Dim dateLiteral As DataBoundLiteralControl = Me.__BuildControl__control131()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(dateLiteral)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Left-aligned header-styled cell with no children; it renders empty in each row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control132() As HtmlTableCell
            Dim __ctrl As HtmlTableCell = New HtmlTableCell("td")
            __ctrl.Align = "left"
            __ctrl.NoWrap = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Literal with four static strings and three bound slots, interleaved as static 0, bound
        ''' 0, static 1, bound 1, static 2, bound 2, static 3. The static parts build a one-row
        ''' inner table, so the three bound values land in right-, center- and left-aligned cells
        ''' respectively.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control134() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(4, 3)
            __ctrl.SetStaticString(0, vbCrLf & "                                            <table>" & vbCrLf & "                                                <tr>" & vbCrLf & "                                                    <td align=""right"" nowrap=""nowrap"" style=""line-height: 2px; height: 1px;"" class="""">" & vbCrLf & "                                                        ")
            __ctrl.SetStaticString(1, vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td align=""center"" nowrap=""nowrap"" style=""line-height: 2px; height: 1px;"" class="""">" & vbCrLf & "                                                        ")
            __ctrl.SetStaticString(2, vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td align=""left"" nowrap=""nowrap"" style=""line-height: 2px; height: 1px;"" class="""">" & vbCrLf & "                                                        ")
            __ctrl.SetStaticString(3, vbCrLf & "                                                    </td>" & vbCrLf & "                                                </tr>" & vbCrLf & "                                            </table>" & vbCrLf & "                                        ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control134
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills the three inner temperature cells. A Temperature of 37.5 gives 37.5 followed by
        ''' the HTML degree-Celsius character reference, while 0 gives an empty string. The middle
        ''' slot is always a hyphen. A FarenHeat of 99.5 gives 99.5 with the degree-Fahrenheit
        ''' reference, while any value of 32 or less gives an empty string. IIf evaluates both
        ''' branches, so Val runs even when the blank branch is chosen.
        ''' </summary>
        Public Sub __DataBind__control134(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("Temperature") = 0, "", Val(Container.DataItem("Temperature")) & "&#8451;"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, System.Convert.ToString("-", CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, System.Convert.ToString(IIf(Container.DataItem("FarenHeat") <= 32, "", Val(Container.DataItem("FarenHeat")) & "&#8457;"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Cell holding the nested temperature table. Its inline style shrinks height, padding,
        ''' line-height and font size so the inner table sets the row height instead of the cell's
        ''' own text metrics.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control133() As HtmlTableCell
            Dim __ctrl As HtmlTableCell = New HtmlTableCell("td")
            __ctrl.Align = "center"
            __ctrl.NoWrap = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 0px; padding: 1px; line-height: 1px !important; font-size: 5px;")
            Dim temperatureLiteral As DataBoundLiteralControl = Me.__BuildControl__control134()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(temperatureLiteral)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Same two-static, one-bound shape as the date literal, bound instead to Pulse.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control136() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control136
            Return __ctrl
        End Function

        ''' <summary>
        ''' A Pulse of 0 renders blank. Otherwise Val turns the value into a Double, so 72 renders
        ''' as 72. Comparing DataItem("Pulse") with 0 is late-bound, so it depends on the field
        ''' value converting to a number.
        ''' </summary>
        Public Sub __DataBind__control136(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("Pulse") = 0, "", Val(Container.DataItem("Pulse"))), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Centered, non-wrapping cell holding only the pulse literal.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control135() As HtmlTableCell
            Dim __ctrl As HtmlTableCell = New HtmlTableCell("td")
            __ctrl.Align = "center"
            __ctrl.NoWrap = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
            Dim pulseLiteral As DataBoundLiteralControl = Me.__BuildControl__control136()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(pulseLiteral)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Two-static, one-bound literal for the Respiration field.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control138() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control138
            Return __ctrl
        End Function

        ''' <summary>
        ''' A Respiration of 0 renders blank, and any other value renders as Val's Double, so 18
        ''' renders as 18.
        ''' </summary>
        Public Sub __DataBind__control138(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("Respiration") = 0, "", Val(Container.DataItem("Respiration"))), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Centered, non-wrapping cell holding only the respiration literal.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control137() As HtmlTableCell
            Dim __ctrl As HtmlTableCell = New HtmlTableCell("td")
            __ctrl.Align = "center"
            __ctrl.NoWrap = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
            Dim respirationLiteral As DataBoundLiteralControl = Me.__BuildControl__control138()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(respirationLiteral)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Two-static, one-bound literal for the combined blood-pressure text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control140() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control140
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds systolic-hyphen-diastolic text. With SBP 120 and DBP 80 the result is 120-80.
        ''' With SBP 120 and DBP 0 the result is 120- with nothing after the hyphen. An SBP of 0
        ''' blanks the whole value whatever DBP holds. SBP passes through Val but DBP is
        ''' concatenated as stored, so DBP prints in the field's own string form.
        ''' </summary>
        Public Sub __DataBind__control140(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("SBP") = 0, "", Val(Container.DataItem("SBP")) & "-" & IIf(Container.DataItem("DBP") = 0, "", Container.DataItem("DBP"))), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Centered, non-wrapping cell holding only the blood-pressure literal.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control139() As HtmlTableCell
            Dim __ctrl As HtmlTableCell = New HtmlTableCell("td")
            __ctrl.Align = "center"
            __ctrl.NoWrap = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
            Dim pressureLiteral As DataBoundLiteralControl = Me.__BuildControl__control140()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(pressureLiteral)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Two-static, one-bound literal for the WEIGHT field.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control142() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control142
            Return __ctrl
        End Function

        ''' <summary>
        ''' A WEIGHT of 0 renders blank. Any other value renders as Val's Double, so 65.5 renders as
        ''' 65.5 and a stored 70.0 renders as 70.
        ''' </summary>
        Public Sub __DataBind__control142(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("WEIGHT") = 0, "", Val(Container.DataItem("WEIGHT"))), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Centered, non-wrapping cell holding only the weight literal.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control141() As HtmlTableCell
            Dim __ctrl As HtmlTableCell = New HtmlTableCell("td")
            __ctrl.Align = "center"
            __ctrl.NoWrap = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
            Dim weightLiteral As DataBoundLiteralControl = Me.__BuildControl__control142()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(weightLiteral)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Two-static, one-bound literal for the HEIGHT field.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control144() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control144
            Return __ctrl
        End Function

        ''' <summary>
        ''' A HEIGHT of 0 renders blank and any other value renders as Val's Double. Like the other
        ''' vitals, the field is read by name from the item, so a renamed column breaks binding for
        ''' every row.
        ''' </summary>
        Public Sub __DataBind__control144(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("HEIGHT") = 0, "", Val(Container.DataItem("HEIGHT"))), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Centered, non-wrapping cell holding only the height literal.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control143() As HtmlTableCell
            Dim __ctrl As HtmlTableCell = New HtmlTableCell("td")
            __ctrl.Align = "center"
            __ctrl.NoWrap = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
            Dim heightLiteral As DataBoundLiteralControl = Me.__BuildControl__control144()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(heightLiteral)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Another two-static, one-bound literal. Its DataBinding event is wired to
        ''' __DataBind__control146, which supplies the text for its single bound slot when the
        ''' repeater item binds.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control146() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control146
            Return __ctrl
        End Function

    End Class

End Namespace
