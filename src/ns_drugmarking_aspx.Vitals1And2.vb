Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic
Imports System
Imports System.Web
Imports System.Web.Hosting
Imports System.Web.Security
Imports System.Security.Cryptography
Imports System.Globalization
Imports System.Text
Imports System.Xml.Serialization
Imports System.Web.Script.Serialization

Namespace ASP
    Partial Public Class ns_drugmarking_aspx
        Inherits Global.NS_DrugMarking

        ''' <summary>
        ''' Renders the SPO2 cell text for one repeater row. The same zero-to-blank pattern is
        ''' repeated below for ETCO2, PCO2, HCO3, CVP, PH, FHS, HC and APGAR_SCORE.
        ''' </summary>
        Public Sub __DataBind__control146(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.DataBoundLiteralControl
            ' sender is the literal that raised DataBinding. Each repeater item has its own copy
            ' of the literal, so this handler runs once per item and reads only that item's
            ' DataItem.
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)
            ' The cast assumes the literal sits directly in a Repeater item template. Moving it
            ' under another binding container makes this cast throw at bind time.
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' A stored 0 renders as an empty cell, so a real zero reading and "not recorded" look
            ' the same on the page. IIf always evaluates both branches, so Val runs even when the
            ' value is 0. Val returns a Double, and CurrentCulture then chooses the decimal
            ' separator: 7.35 prints as "7.35" under en-US and "7,35" where a comma is the decimal
            ' mark.
            target.SetDataBoundString(0, System.Convert.ToString(IIf((Container.DataItem("SPO2") = 0), "", (Val(((Container.DataItem("SPO2")))))), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Builds the SPO2 cell of the rptVitals1 row. The cell is fixed markup, and its only child
        ''' is the literal returned by __BuildControl__control146.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control145() As System.Web.UI.HtmlControls.HtmlTableCell
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

            __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

            ' The value cells use the TableHead class, so restyling that class changes the body
            ' cells too, not just the header.
            __ctrl.Align = "center"

            ' NoWrap renders the nowrap attribute, so a long value widens its column instead of
            ' wrapping onto a second line.
            __ctrl.NoWrap = True

            __ctrl.Attributes.Add("class", "TableHead")

            ' Adding through IParserAccessor appends to the cell's Controls the way markup parsing
            ' would, so the literal becomes the cell's whole content.
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl

            Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = __BuildControl__control146()
            __parser.AddParsedSubObject(__ctrl1)

            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the literal for the recorder's name in rptVitals1. It has no text of its own
        ''' until __DataBind__control148 sets the bound slot.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control148() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl

            ' The arguments mean two static strings and one bound slot. The output is static 0,
            ' then the bound value, then static 1.
            __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            ' Whitespace-only text keeps the rendered HTML indented. It has no effect on layout.
            __ctrl.SetStaticString(0, ControlChars.CrLf & "                                            ")
            __ctrl.SetStaticString(1, ControlChars.CrLf & "                                        ")

            ' Nothing shows until DataBind runs on the repeater. Before that, the cell holds only
            ' the whitespace.
            AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control148)

            Return __ctrl
        End Function

        ''' <summary>
        ''' DataItem is indexed late-bound by column name, so each bound item must be an object with
        ''' a string indexer that exposes a USERNAME value.
        ''' </summary>
        Public Sub __DataBind__control148(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.DataBoundLiteralControl
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' A DBNull user name leaves the cell blank. Any other value gets a "By " prefix and
            ' proper casing, so "NIGHT NURSE" becomes "By Night Nurse". Proper casing also
            ' lowercases the rest of each word, so mixed-case names are altered.
            target.SetDataBoundString(0, System.Convert.ToString(If(IsDBNull(Container.DataItem("USERNAME")), "", "By " & StrConv((Container.DataItem("USERNAME")), VbStrConv.ProperCase)), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' The name cell for rptVitals1. Unlike the name cell in the rptVitals2 row, it has no
        ''' inline right alignment, so the name stays centred.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control147() As System.Web.UI.HtmlControls.HtmlTableCell
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

            __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

            __ctrl.Align = "center"

            __ctrl.NoWrap = True

            __ctrl.Attributes.Add("class", "TableHead")

            Dim __parser As System.Web.UI.IParserAccessor = __ctrl

            Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = __BuildControl__control148()
            __parser.AddParsedSubObject(__ctrl1)

            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills the rptVitals1 row with ten cells: eight from __BuildControl__control130 through
        ''' __BuildControl__control143, then SPO2, then the recorder's name. As in the other row,
        ''' values reach their header columns only by position.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control129(ByVal __ctrl As System.Web.UI.HtmlControls.HtmlTableCellCollection)

            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control130()
            __ctrl.Add(__ctrl1)

            Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control132()
            __ctrl.Add(__ctrl2)

            Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control133()
            __ctrl.Add(__ctrl3)

            Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control135()
            __ctrl.Add(__ctrl4)

            Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control137()
            __ctrl.Add(__ctrl5)

            Dim __ctrl6 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control139()
            __ctrl.Add(__ctrl6)

            Dim __ctrl7 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control141()
            __ctrl.Add(__ctrl7)

            Dim __ctrl8 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control143()
            __ctrl.Add(__ctrl8)

            ' The SPO2 cell is added ninth, after the eight cells built above it.
            Dim __ctrl9 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control145()
            __ctrl.Add(__ctrl9)

            ' The recorder's name is always the last column.
            Dim __ctrl10 As System.Web.UI.HtmlControls.HtmlTableCell = __BuildControl__control147()
            __ctrl.Add(__ctrl10)

        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control128() As System.Web.UI.HtmlControls.HtmlTableRow
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableRow

            __ctrl = New System.Web.UI.HtmlControls.HtmlTableRow

            ' This makes the row resolve relative URLs and resources against this page.
            __ctrl.TemplateControl = Me

            ' The "trvital" ID repeats on every row. Each RepeaterItem is a naming container, so
            ' the client IDs still come out unique.
            __ctrl.ID = "trvital"

            ' The typed Cells collection accepts only HtmlTableCell objects, which is why no
            ' whitespace literals appear between cells, unlike around the row.
            __BuildControl__control129(__ctrl.Cells)

            Return __ctrl
        End Function

        ''' <summary>
        ''' Item template body for rptVitals1. There is no naming container between the RepeaterItem
        ''' and the cell literals, which is what lets every binding handler cast BindingContainer
        ''' straight to RepeaterItem.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control127(ByVal __ctrl As System.Web.UI.Control)

            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            ' These indentation literals bracket the row and only shape the HTML source.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                    "))

            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlTableRow = __BuildControl__control128()
            __parser.AddParsedSubObject(__ctrl1)

            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                "))

        End Sub

        ''' <summary>
        ''' Footer template for rptVitals1. It writes the same closing tags as the rptVitals2 footer
        ''' and, like it, is rendered by a bound repeater even when there are no rows.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control149(ByVal __ctrl As System.Web.UI.Control)

            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(ControlChars.CrLf & "                                    </tbody> </table>" & ControlChars.CrLf & "                                "))

        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlrptVitals1() As System.Web.UI.WebControls.Repeater
            Dim __ctrl As System.Web.UI.WebControls.Repeater

            __ctrl = New System.Web.UI.WebControls.Repeater

            ' Assigning the field lets page code reach the repeater, for example to set its
            ' DataSource and call DataBind.
            Me.rptVitals1 = __ctrl

            ' The header, item and footer templates are each instantiated at bind time. The item
            ' template is instantiated once per data row.
            __ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control125)

            __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control127)

            __ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control149)

            __ctrl.ID = "rptVitals1"

            Return __ctrl
        End Function

        ''' <summary>
        ''' This is the header template of rptVitals2, assigned in __BuildControlrptVitals2.
        ''' rptVitals1 uses __BuildControl__control125 instead, so the two tables have separate
        ''' headers.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control150(ByVal __ctrl As System.Web.UI.Control)

            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            ' The static markup comes from a block of the page's stored text, located by offset
            ' and length. It is not editable here.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6129, 2487, True))

        End Sub

        ''' <summary>
        ''' Builds the date and time literal for the first cell of the rptVitals2 row.
        ''' __DataBind__control155 fills it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control155() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl

            __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, ControlChars.CrLf & "                                            ")
            __ctrl.SetStaticString(1, ControlChars.CrLf & "                                        ")

            AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control155)

            Return __ctrl
        End Function

        ''' <summary>
        ''' If VTD_DATE arrives as text rather than a date, CDate parses it with the current
        ''' culture's day and month order. The same stored text can then give different dates on
        ''' servers set to different cultures.
        ''' </summary>
        Public Sub __DataBind__control155(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.DataBoundLiteralControl
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' CDate needs a date-convertible VTD_DATE, and a DBNull value makes this throw instead
            ' of leaving the cell blank. The format uses a 12-hour clock with AM/PM, so 14:05
            ' prints as "02:05 PM". The month abbreviation follows the current culture.
            target.SetDataBoundString(0, System.Convert.ToString(CDate((Container.DataItem("VTD_DATE"))).ToString("dd MMM yyyy hh:mm tt"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Builds the first cell of the rptVitals2 row. It is the only cell with an inline width.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control154() As System.Web.UI.HtmlControls.HtmlTableCell
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

            __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

            ' The fixed width keeps the date and time column wide enough for the full formatted
            ' timestamp.
            __ctrl.Attributes.Add("style", "width: 244px;")

            __ctrl.Align = "center"

            __ctrl.NoWrap = True

            __ctrl.Attributes.Add("class", "TableHead")

            Dim __parser As System.Web.UI.IParserAccessor = __ctrl

            Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = __BuildControl__control155()
            __parser.AddParsedSubObject(__ctrl1)

            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the second cell of the rptVitals2 row. It gets no child control, so every row
        ''' renders an empty td here, and the cell still takes up a column position.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control156() As System.Web.UI.HtmlControls.HtmlTableCell
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

            __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

            ' This is the only left-aligned cell. Every other cell in the row is centred.
            __ctrl.Align = "left"

            __ctrl.NoWrap = True

            __ctrl.Attributes.Add("class", "TableHead")

            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the ETCO2 literal for the third cell of the rptVitals2 row.
        ''' __DataBind__control158 fills it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control158() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl

            __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, ControlChars.CrLf & "                                            ")
            __ctrl.SetStaticString(1, ControlChars.CrLf & "                                        ")

            AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control158)

            Return __ctrl
        End Function

        ''' <summary>
        ''' Val reads only the leading numeric part of the value's text and always treats "." as the
        ''' decimal point, whatever the culture. Stored text "12,5" becomes 12, and "36.6 C" becomes
        ''' 36.6.
        ''' </summary>
        Public Sub __DataBind__control158(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.DataBoundLiteralControl
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' ETCO2 follows the SPO2 rule: 0 shows blank, and anything else goes through Val and
            ' prints with the current culture's decimal mark.
            target.SetDataBoundString(0, System.Convert.ToString(IIf((Container.DataItem("ETCO2") = 0), "", (Val(((Container.DataItem("ETCO2")))))), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Each value cell from here to __BuildControl__control169 is built the same way: a
        ''' centred, non-wrapping td with the TableHead class, whose only child is one binding
        ''' literal.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control157() As System.Web.UI.HtmlControls.HtmlTableCell
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

            __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

            __ctrl.Align = "center"

            __ctrl.NoWrap = True

            __ctrl.Attributes.Add("class", "TableHead")

            Dim __parser As System.Web.UI.IParserAccessor = __ctrl

            Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = __BuildControl__control158()
            __parser.AddParsedSubObject(__ctrl1)

            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control160() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl

            __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, ControlChars.CrLf & "                                            ")
            __ctrl.SetStaticString(1, ControlChars.CrLf & "                                        ")

            AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control160)

            Return __ctrl
        End Function

        ''' <summary>
        ''' The comparison with 0 is late-bound. Text such as "0.0" converts to a Double and also
        ''' blanks the cell, while text that is not numeric, such as "n/a", throws an
        ''' InvalidCastException during binding.
        ''' </summary>
        Public Sub __DataBind__control160(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.DataBoundLiteralControl
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' PCO2 follows the same zero-to-blank rule.
            target.SetDataBoundString(0, System.Convert.ToString(IIf((Container.DataItem("PCO2") = 0), "", (Val(((Container.DataItem("PCO2")))))), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control159() As System.Web.UI.HtmlControls.HtmlTableCell
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

            __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

            __ctrl.Align = "center"

            __ctrl.NoWrap = True

            __ctrl.Attributes.Add("class", "TableHead")

            Dim __parser As System.Web.UI.IParserAccessor = __ctrl

            Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = __BuildControl__control160()
            __parser.AddParsedSubObject(__ctrl1)

            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control162() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl

            __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, ControlChars.CrLf & "                                            ")
            __ctrl.SetStaticString(1, ControlChars.CrLf & "                                        ")

            AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control162)

            Return __ctrl
        End Function

        ''' <summary>
        ''' The condition is evaluated before either branch, so a value that makes the comparison
        ''' throw stops binding for the whole repeater before Val runs.
        ''' </summary>
        Public Sub __DataBind__control162(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.DataBoundLiteralControl
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' HCO3 follows the same zero-to-blank rule.
            target.SetDataBoundString(0, System.Convert.ToString(IIf((Container.DataItem("HCO3") = 0), "", (Val(((Container.DataItem("HCO3")))))), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control161() As System.Web.UI.HtmlControls.HtmlTableCell
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

            __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

            __ctrl.Align = "center"

            __ctrl.NoWrap = True

            __ctrl.Attributes.Add("class", "TableHead")

            Dim __parser As System.Web.UI.IParserAccessor = __ctrl

            Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = __BuildControl__control162()
            __parser.AddParsedSubObject(__ctrl1)

            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control164() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl

            __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, ControlChars.CrLf & "                                            ")
            __ctrl.SetStaticString(1, ControlChars.CrLf & "                                        ")

            AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control164)

            Return __ctrl
        End Function

        Public Sub __DataBind__control164(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.DataBoundLiteralControl
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' CVP follows the same zero-to-blank rule. A reading of exactly 0 is therefore never
            ' displayed.
            target.SetDataBoundString(0, System.Convert.ToString(IIf((Container.DataItem("CVP") = 0), "", (Val(((Container.DataItem("CVP")))))), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control163() As System.Web.UI.HtmlControls.HtmlTableCell
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

            __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

            __ctrl.Align = "center"

            __ctrl.NoWrap = True

            __ctrl.Attributes.Add("class", "TableHead")

            Dim __parser As System.Web.UI.IParserAccessor = __ctrl

            Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = __BuildControl__control164()
            __parser.AddParsedSubObject(__ctrl1)

            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control166() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl

            __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, ControlChars.CrLf & "                                            ")
            __ctrl.SetStaticString(1, ControlChars.CrLf & "                                        ")

            AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control166)

            Return __ctrl
        End Function

        ''' <summary>
        ''' Val's Double drops trailing zeros, so a stored 7.40 prints as "7.4". The number of
        ''' decimals shown therefore follows the value, not the stored precision.
        ''' </summary>
        Public Sub __DataBind__control166(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.DataBoundLiteralControl
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' PH follows the same zero-to-blank rule. Fractional values such as 7.35 depend on the
            ' Double-to-text culture formatting.
            target.SetDataBoundString(0, System.Convert.ToString(IIf((Container.DataItem("PH") = 0), "", (Val(((Container.DataItem("PH")))))), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control165() As System.Web.UI.HtmlControls.HtmlTableCell
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

            __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

            __ctrl.Align = "center"

            __ctrl.NoWrap = True

            __ctrl.Attributes.Add("class", "TableHead")

            Dim __parser As System.Web.UI.IParserAccessor = __ctrl

            Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = __BuildControl__control166()
            __parser.AddParsedSubObject(__ctrl1)

            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control168() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl

            __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, ControlChars.CrLf & "                                            ")
            __ctrl.SetStaticString(1, ControlChars.CrLf & "                                        ")

            AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control168)

            Return __ctrl
        End Function

        ''' <summary>
        ''' A whole-number Double prints without a decimal part, so a stored 140 shows as "140" and
        ''' not "140.0".
        ''' </summary>
        Public Sub __DataBind__control168(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.DataBoundLiteralControl
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' FHS follows the same zero-to-blank rule.
            target.SetDataBoundString(0, System.Convert.ToString(IIf((Container.DataItem("FHS") = 0), "", (Val(((Container.DataItem("FHS")))))), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control167() As System.Web.UI.HtmlControls.HtmlTableCell
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

            __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

            __ctrl.Align = "center"

            __ctrl.NoWrap = True

            __ctrl.Attributes.Add("class", "TableHead")

            Dim __parser As System.Web.UI.IParserAccessor = __ctrl

            Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = __BuildControl__control168()
            __parser.AddParsedSubObject(__ctrl1)

            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control170() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl

            __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, ControlChars.CrLf & "                                            ")
            __ctrl.SetStaticString(1, ControlChars.CrLf & "                                        ")

            AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control170)

            Return __ctrl
        End Function

        Public Sub __DataBind__control170(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.DataBoundLiteralControl
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' HC follows the same zero-to-blank rule.
            target.SetDataBoundString(0, System.Convert.ToString(IIf((Container.DataItem("HC") = 0), "", (Val(((Container.DataItem("HC")))))), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control169() As System.Web.UI.HtmlControls.HtmlTableCell
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

            __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

            __ctrl.Align = "center"

            __ctrl.NoWrap = True

            __ctrl.Attributes.Add("class", "TableHead")

            Dim __parser As System.Web.UI.IParserAccessor = __ctrl

            Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = __BuildControl__control170()
            __parser.AddParsedSubObject(__ctrl1)

            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the APGAR_SCORE literal that __BuildControl__control171 places in the tenth cell
        ''' of the rptVitals2 row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control172() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl

            __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, ControlChars.CrLf & "                                            ")
            __ctrl.SetStaticString(1, ControlChars.CrLf & "                                        ")

            AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control172)

            Return __ctrl
        End Function

        Public Sub __DataBind__control172(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.DataBoundLiteralControl
            target = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' APGAR_SCORE follows the same zero-to-blank rule, so a recorded score of 0 shows as
            ' an empty cell.
            target.SetDataBoundString(0, System.Convert.ToString(IIf((Container.DataItem("APGAR_SCORE") = 0), "", (Val(((Container.DataItem("APGAR_SCORE")))))), System.Globalization.CultureInfo.CurrentCulture))
        End Sub
    End Class
End Namespace
