' Renders the per-row cells of a repeater item for purchase-claim lines: batch, expiry date,
' quantity, unit, rate, tax percent, tax amount, total amount and claim type. Each column is a
' pair of controls. The first is a data-bound literal that closes the previous table cell, opens
' the next one with its width and alignment, and writes a display value. The second is a hidden
' input that carries the raw column value for postback. Builder functions create each control and
' attach its DataBinding handler; the handler runs only when the repeater binds an item and reads
' the row through the control's BindingContainer.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class pharmacystore_purchaseclaim_aspx
        Inherits Global.PharmacyStore_PurchaseClaim

        ''' <summary>
        ''' Fills the one data-bound slot of the literal placed just before the batch hidden field,
        ''' so the row's batch text is written between that literal's static markup strings.
        ''' </summary>
        Public Sub __DataBind__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' The DataItem lookup is late-bound, so the row object must expose a string-keyed
            ' default indexer with an ITC_BATCH column. A missing column fails at bind time, not
            ' at compile time. A DBNull batch becomes an empty string through Convert.ToString.
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("ITC_BATCH"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Creates the hidden field for the row's raw batch number. Its value is not set here but
        ''' in the DataBinding handler, so the field stays empty until the repeater binds the item.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control20() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            ' Sets the type attribute through the attribute accessor so the rendered input carries
            ' type="hidden".
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' This ID repeats in every repeater row. Because the RepeaterItem is a naming
            ' container, each row's rendered ID is still distinct and the field can be found per
            ' item.
            hidden.ID = "hiditembatchno"
            ' The handler is attached before the control is returned, so it is in place when the
            ' repeater calls DataBind on the item.
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control20
            Return hidden
        End Function

        ''' <summary>
        ''' Copies the batch value verbatim, without the display conversion, so the posted value
        ''' matches the stored data.
        ''' </summary>
        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("ITC_BATCH"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control21() As DataBoundLiteralControl
            ' Takes two static strings and one data-bound string, rendered as static 0, then the
            ' bound value, then static 1.
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            ' Closes the batch cell and opens the 6%-wide expiry cell; the bound expiry value
            ' follows this markup directly.
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 6%;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            ' Without this handler the bound slot stays unset, and only the surrounding cell
            ' markup is rendered.
            AddHandler literal.DataBinding, AddressOf __DataBind__control21
            Return literal
        End Function

        Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' The expiry value is written in its default string form under the current culture, so
            ' the displayed date pattern follows the request culture rather than a fixed format.
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("ITD_EXPDT"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hiditemexpdt"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control22
            Return hidden
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Like the displayed expiry, the hidden value is the culture-dependent string form of
            ' the stored value. Reading it back as a date depends on the same culture.
            target.Value = Convert.ToString(Container.DataItem("ITD_EXPDT"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control23() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            ' Opens a 5%-wide right-aligned cell. Quantity, rate, tax percent, tax amount and
            ' total all use this style, so their numbers line up.
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control23
            Return literal
        End Function

        Public Sub __DataBind__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' A DBNull quantity is shown as 0 instead of reaching CDbl as DBNull. The value is
            ' then formatted to ADecimal decimal places with digit grouping off. For example, with
            ' ADecimal at 2 in a culture using a period, a stored 1234.5 renders as 1234.50 with
            ' no thousands separator. A non-numeric value would still make CDbl throw.
            target.SetDataBoundString(0, Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("ITN_QTY")), 0, Container.DataItem("ITN_QTY"))), ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control24() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hiditemqty"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control24
            Return hidden
        End Function

        Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Unlike the display cell, DBNull is not replaced by 0 here. The hidden field then
            ' holds an empty string while the cell shows 0.
            target.Value = Convert.ToString(Container.DataItem("ITN_QTY"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control25() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            ' Opens the 4%-wide unit cell, the narrowest of these columns, since it shows only a
            ' short label.
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 4%;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control25
            Return literal
        End Function

        Public Sub __DataBind__control25(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Maps the unit code to a label: N gives No, P gives Pack, and any other value falls
            ' through to Box. The comparisons are late-bound against the raw data item.
            target.SetDataBoundString(0, Convert.ToString(If(Container.DataItem("ITC_UNIT") = "N", "No", If(Container.DataItem("ITC_UNIT") = "P", "Pack", "Box")), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control26() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hiditemunit"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control26
            Return hidden
        End Function

        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Keeps the one-letter unit code rather than the label, so the posted value can be
            ' compared with the codes N and P directly.
            target.Value = Convert.ToString(Container.DataItem("ITC_UNIT"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control27() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            ' Opens the right-aligned rate cell, styled like the other numeric cells.
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                              ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control27
            Return literal
        End Function

        Public Sub __DataBind__control27(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Rate uses InveDecimal places instead of ADecimal, so rates can show a different
            ' precision from quantities and amounts. As in the other numeric cells, DBNull shows
            ' as 0 and grouping is off.
            target.SetDataBoundString(0, Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("ITN_RATE")), 0, Container.DataItem("ITN_RATE"))), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hiditemrate"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control28
            Return hidden
        End Function

        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Holds the raw rate, so its decimal places come from the stored value, not from
            ' InveDecimal.
            target.Value = Convert.ToString(Container.DataItem("ITN_RATE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control29() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                               ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control29
            Return literal
        End Function

        Public Sub __DataBind__control29(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Tax percent is formatted like quantity, to ADecimal places with DBNull shown as 0.
            ' For example, a stored 12.5 with ADecimal at 2 displays as 12.50.
            target.SetDataBoundString(0, Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("ITN_TAXPER")), 0, Container.DataItem("ITN_TAXPER"))), ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control30() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hiditemtaxper"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control30
            Return hidden
        End Function

        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Raw tax percent: for DBNull it is empty rather than 0, matching the other hidden
            ' numeric fields.
            target.Value = Convert.ToString(Container.DataItem("ITN_TAXPER"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control31() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                               ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control31
            Return literal
        End Function

        Public Sub __DataBind__control31(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Tax amount follows the same rule: DBNull shows as 0, and the value is formatted to
            ' ADecimal places with no grouping.
            target.SetDataBoundString(0, Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("ITN_TAXAMT")), 0, Container.DataItem("ITN_TAXAMT"))), ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control32() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hiditemtaxamt"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control32
            Return hidden
        End Function

        Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Keeps the stored precision. For example, 7.1234 stays 7.1234 here while an ADecimal
            ' of 2 displays 7.12 in the cell.
            target.Value = Convert.ToString(Container.DataItem("ITN_TAXAMT"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control33() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                               ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control33
            Return literal
        End Function

        Public Sub __DataBind__control33(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' The total reads column ITN_TOTAMNT, the same column its hidden field copies. DBNull
            ' shows as 0, and the value is formatted to ADecimal places without grouping.
            target.SetDataBoundString(0, Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("ITN_TOTAMNT")), 0, Container.DataItem("ITN_TOTAMNT"))), ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control34() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hiditemtotamt"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control34
            Return hidden
        End Function

        Public Sub __DataBinding__control34(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Raw total from ITN_TOTAMNT; an empty string when the column is DBNull.
            target.Value = Convert.ToString(Container.DataItem("ITN_TOTAMNT"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control35() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            ' Opens the 5%-wide left-aligned claim-type cell that follows the total amount.
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control35
            Return literal
        End Function

        Public Sub __DataBind__control35(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Maps the claim code: E gives Expiry, D gives Damage, R gives Rejected, and every
            ' other code gives Others, so an unrecognised code still shows a label.
            target.SetDataBoundString(0, Convert.ToString(If(Container.DataItem("CLAIMTYPE") = "E", "Expiry", If(Container.DataItem("CLAIMTYPE") = "D", "Damage", If(Container.DataItem("CLAIMTYPE") = "R", "Rejected", "Others"))), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control36() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' This field's ID does not follow the hiditem pattern of the others, but like them it
            ' repeats once per row under the repeater item's naming container.
            hidden.ID = "hdnType"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control36
            Return hidden
        End Function

        Public Sub __DataBinding__control36(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Stores the one-letter claim code, not the label, so the posted type can be compared
            ' with E, D and R.
            target.Value = Convert.ToString(Container.DataItem("CLAIMTYPE"), CultureInfo.CurrentCulture)
        End Sub

    End Class
End Namespace
