Namespace ASP
Partial Public Class pharmacystore_purchaseclaim_aspx
    Inherits Global.PharmacyStore_PurchaseClaim

    '''<summary>
    '''__BuildControl__control58 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control58() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ' A new input is created on each call, so every repeater item built from this row template
        ' gets its own instance.
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ' Ties the control to this page as its owning template control, which is what relative
        ' URLs and resources resolve against.
        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "hidden")

        ' The ID only has to be unique within the naming container; a RepeaterItem is one, so
        ' every row can reuse hidSaved and the rendered client id gets a per-row prefix.
        __ctrl.ID = "hidSaved"

        ' The value is filled only when DataBind reaches this control; if the repeater is never
        ' bound, the field renders empty.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control58

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control58 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control58(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        ' BindingContainer is cast straight to RepeaterItem, so this handler only works while the
        ' input sits in a repeater item template; anywhere else the cast throws
        ' InvalidCastException.
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' The SAVED field is read by name from the row's data item and turned into text; a DBNull
        ' or Nothing value becomes an empty string, and a row holding 1 renders value "1".
        target.Value = System.Convert.ToString(Container.DataItem("SAVED"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control59 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control59() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "hidden")

        __ctrl.ID = "hidRemoved"

        ' Bound the same way as hidSaved, but from the REMOVED field of the row being bound.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control59

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control59 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' A REMOVED value of DBNull renders as an empty string, the same as a missing flag, so
        ' code reading this field back cannot tell the two apart.
        target.Value = System.Convert.ToString(Container.DataItem("REMOVED"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control60 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control60() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "hidden")

        __ctrl.ID = "hidTxnsalper"

        ' Carries the row's TXN_SALPER value through the same bind-on-DataBinding pattern as the
        ' other row fields.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control60

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control60 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control60(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' Conversion uses CurrentCulture, so a fractional value prints with the decimal separator
        ' of the culture set in InitializeCulture, for example 12.5 or 12,5.
        target.Value = System.Convert.ToString(Container.DataItem("TXN_SALPER"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control61 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control61() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "hidden")

        __ctrl.ID = "hidItemSlno"

        ' Unlike the other hidden fields, this one is filled from the item's position, not from a
        ' data column.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control61

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control61 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control61(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' ItemIndex is zero-based, so the first row gets "1" and the third "3"; the numbers
        ' restart at 1 on every bind and follow display order, not any stored serial.
        target.Value = System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control15 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control15(ByVal __ctrl As System.Web.UI.Control)

        Dim __parser As System.Web.UI.IParserAccessor

        ' The target control is cast to IParserAccessor so children are added through the same
        ' path markup parsing uses, in order.
        __parser = __ctrl

        ' Each AddParsedSubObject call appends in sequence, so moving a call moves that element in
        ' the rendered HTML.
        __parser.AddParsedSubObject(Me.__BuildControl__control16)
        __parser.AddParsedSubObject(Me.__BuildControl__control17)

        ' CR LF plus indentation only keep the rendered source tidy; these literals carry no
        ' behaviour.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control18)
        __parser.AddParsedSubObject(Me.__BuildControl__control19)
        __parser.AddParsedSubObject(Me.__BuildControl__control20)
        __parser.AddParsedSubObject(Me.__BuildControl__control21)
        __parser.AddParsedSubObject(Me.__BuildControl__control22)
        __parser.AddParsedSubObject(Me.__BuildControl__control23)
        __parser.AddParsedSubObject(Me.__BuildControl__control24)
        __parser.AddParsedSubObject(Me.__BuildControl__control25)
        __parser.AddParsedSubObject(Me.__BuildControl__control26)
        __parser.AddParsedSubObject(Me.__BuildControl__control27)
        __parser.AddParsedSubObject(Me.__BuildControl__control28)
        __parser.AddParsedSubObject(Me.__BuildControl__control29)
        __parser.AddParsedSubObject(Me.__BuildControl__control30)
        __parser.AddParsedSubObject(Me.__BuildControl__control31)
        __parser.AddParsedSubObject(Me.__BuildControl__control32)
        __parser.AddParsedSubObject(Me.__BuildControl__control33)
        __parser.AddParsedSubObject(Me.__BuildControl__control34)
        __parser.AddParsedSubObject(Me.__BuildControl__control35)
        __parser.AddParsedSubObject(Me.__BuildControl__control36)

        ' Closes one table cell and opens the next, 4% wide with top and left padding; every
        ' control added after this renders inside that second cell.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        <td" & _
                    " style=""width: 4%; padding-top: 8px; padding-left: 4px;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control37)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control38)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control39)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control40)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control41)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control42)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control43)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control44)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control45)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control46)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control47)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control48)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control49)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control50)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control51)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control52)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control53)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control54)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control55)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control56)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control57)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        ' The four hidden fields built in this file come last in the row; each one takes its value
        ' when the row data-binds, through its own DataBinding handler.
        __parser.AddParsedSubObject(Me.__BuildControl__control58)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control59)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        __parser.AddParsedSubObject(Me.__BuildControl__control60)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        ' The row number field is placed last, after the three data-bound hidden fields, before
        ' the cell closes.
        __parser.AddParsedSubObject(Me.__BuildControl__control61)

        ' Ends the second cell and the table row, so everything from controls 37 to 61 renders in
        ' that one cell.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    </tr>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                "))

    End Sub

    '''<summary>
    '''__BuildControl__control63 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control63() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ' Footer controls below get no DataBinding handler, so they render as built here unless
        ' other code or client script fills them.
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "text")

        __ctrl.ID = "txtFooterItemDesc"

        __ctrl.Attributes.Add("style", "width: 97%;")

        ' The Mandatory class is only a CSS class name on the element; styling or script that
        ' selects by that class decides what it means.
        __ctrl.Attributes.Add("class", "Mandatory")

        ' Selecting the whole text on focus means typing replaces the current value instead of
        ' appending to it.
        __ctrl.Attributes.Add("onfocus", "this.select();")

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control64 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control64() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "hidden")

        ' A hidden input is posted with the form like any other field, so its Value can be read on
        ' the server after postback.
        __ctrl.ID = "hidFooterItemCode"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control65 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control65() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "text")

        ' tabindex 0 keeps the box in the normal document tab order.
        __ctrl.Attributes.Add("tabindex", "0")

        __ctrl.ID = "txtFooterBatchName"

        ' 92% width leaves room next to the box inside its cell.
        __ctrl.Attributes.Add("style", "width: 92%;")

        __ctrl.Attributes.Add("class", "Mandatory")

        __ctrl.Attributes.Add("onfocus", "this.select();")

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control66 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control66() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "hidden")

        __ctrl.ID = "hidFooterBatchCode"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control67 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control67() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "text")

        __ctrl.ID = "txtFooterExpDate"

        __ctrl.Attributes.Add("style", "width: 95%;")

        ' Disabled inputs are not submitted by the browser, so whatever this box shows never comes
        ' back in the posted form.
        __ctrl.Disabled = True

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control68 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control68() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "hidden")

        ' This hidden input is submitted even though the disabled date box is not, so a value put
        ' here does reach the server.
        __ctrl.ID = "hidFooterExpDate"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control69 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control69() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "text")

        __ctrl.ID = "txtFooterQty"

        ' Right alignment lines the numbers up by their last digit, as in the other numeric footer
        ' boxes.
        __ctrl.Attributes.Add("style", "width: 86%; text-align: right;")

        ' Each keypress goes to validateFloatKeyPress with the field, the event and the value of
        ' the element whose id is hdnQtyDecimal; a false return cancels the key.
        __ctrl.Attributes.Add("onkeypress", "return validateFloatKeyPress(this,event,$('#hdnQtyDecimal').val())")

        __ctrl.Attributes.Add("class", "Mandatory")

        ' The amount is recalculated on every keyup, while typing, as well as on blur.
        __ctrl.Attributes.Add("onkeyup", "CalculateAmount(this);")

        ' On blur SetDecimal runs first, then CalculateAmount, so the final amount uses the value
        ' after SetDecimal has run.
        __ctrl.Attributes.Add("onblur", "SetDecimal(this);CalculateAmount(this);")

        __ctrl.Attributes.Add("onfocus", "this.select();")

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control72 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control72() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        ' ListItem is not a Control, so unlike the inputs it gets no TemplateControl or ID; it
        ' exists only inside the list's Items collection.
        __ctrl = New System.Web.UI.WebControls.ListItem

        ' Value N is what the form posts and what SelectedValue returns; the Text No is only shown
        ' to the user.
        __ctrl.Value = "N"

        __ctrl.Text = "No"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control73 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control73() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        ' Each option's value is one letter, so code reading the selection compares against B, not
        ' against Box.
        __ctrl.Value = "B"

        __ctrl.Text = "Box"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control74 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control74() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "P"

        __ctrl.Text = "Pack"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control71 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control71(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)

        ' The order of the Add calls is the option order in the rendered select.
        __ctrl.Add(Me.__BuildControl__control72)

        __ctrl.Add(Me.__BuildControl__control73)

        ' With options added N, B, P and none marked selected, the list renders its first option,
        ' No, as selected.
        __ctrl.Add(Me.__BuildControl__control74)

    End Sub

    '''<summary>
    '''__BuildControl__control70 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control70() As System.Web.UI.WebControls.DropDownList
        Dim __ctrl As System.Web.UI.WebControls.DropDownList

        __ctrl = New System.Web.UI.WebControls.DropDownList

        __ctrl.TemplateControl = Me

        ' The stylesheet skin is applied before the other properties, so anything set after this
        ' line overrides the skin.
        __ctrl.ApplyStyleSheetSkin(Me)


        ' Server code or script that looks up this list by ID must use cmbFooterUnit.
        __ctrl.ID = "cmbFooterUnit"

        ' The attribute key is written Style; HTML attribute names are case-insensitive, so
        ' browsers read it as style.
        __ctrl.Attributes.Add("Style", "width: 98%;")

        ' Options are added straight into this list's own Items collection, which is built empty.
        Me.__BuildControl__control71(__ctrl.Items)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control75 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control75() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "text")

        __ctrl.ID = "txtFooterRate"

        __ctrl.Attributes.Add("style", "width: 87%; text-align: right;")

        ' No onkeypress filter is attached here, unlike txtFooterQty, so keystrokes are not
        ' screened as they are typed.
        __ctrl.Attributes.Add("class", "Mandatory")

        __ctrl.Attributes.Add("onkeyup", "CalculateAmount(this);")

        ' As with quantity, the blur handler runs SetDecimal and then CalculateAmount on the rate
        ' box.
        __ctrl.Attributes.Add("onblur", "SetDecimal(this);CalculateAmount(this);")

        __ctrl.Attributes.Add("onfocus", "this.select();")

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control76 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control76() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "text")

        ' MaxLength 6 renders as maxlength="6", which caps typed input at six characters, for
        ' example 100.00 or 12.345.
        __ctrl.MaxLength = 6

        __ctrl.ID = "txtFooterTaxPer"

        __ctrl.Attributes.Add("style", "width: 89%; text-align: right;")

        ' Changing the tax percent calls the same CalculateAmount as quantity and rate, passing
        ' this box as the changed field.
        __ctrl.Attributes.Add("onkeyup", "CalculateAmount(this);")

        __ctrl.Attributes.Add("onblur", "SetDecimal(this);CalculateAmount(this);")

        __ctrl.Attributes.Add("onfocus", "this.select();")

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control77 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control77() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "text")

        ' Tax amount is editable and calls CalculateAmount too, so either tax field can start a
        ' recalculation.
        __ctrl.ID = "txtFooterTaxAmt"

        __ctrl.Attributes.Add("style", "width: 89%; text-align: right;")

        __ctrl.Attributes.Add("onkeyup", "CalculateAmount(this);")

        __ctrl.Attributes.Add("onblur", "SetDecimal(this);CalculateAmount(this);")

        __ctrl.Attributes.Add("onfocus", "this.select();")

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control78 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control78() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "text")

        __ctrl.ID = "txtFooterAmt"

        __ctrl.Attributes.Add("style", "width: 86%; text-align: right;")

        ' The amount box is disabled, so it is read-only and is not included in the submitted
        ' form.
        __ctrl.Disabled = True

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control81 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control81() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        ' Value D is what posts back and what SelectedValue returns when Damage is chosen.
        __ctrl.Value = "D"

        __ctrl.Text = "Damage"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control82 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control82() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "E"

        __ctrl.Text = "Expiry"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control83 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control83() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        ' R stands for the option shown as Rejected; compare against the letter, not the text.
        __ctrl.Value = "R"

        __ctrl.Text = "Rejected"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control84 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control84() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "O"

        __ctrl.Text = "Others"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control80 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control80(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)

        ' Options are added D, E, R, O in order, so Damage is the first option and renders
        ' selected when nothing else is chosen.
        __ctrl.Add(Me.__BuildControl__control81)

        __ctrl.Add(Me.__BuildControl__control82)

        __ctrl.Add(Me.__BuildControl__control83)

        __ctrl.Add(Me.__BuildControl__control84)

    End Sub

    '''<summary>
    '''__BuildControl__control79 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control79() As System.Web.UI.WebControls.DropDownList
        Dim __ctrl As System.Web.UI.WebControls.DropDownList

        __ctrl = New System.Web.UI.WebControls.DropDownList

        __ctrl.TemplateControl = Me

        ' As with the unit list, the skin is applied first so the ID and style set below take
        ' precedence.
        __ctrl.ApplyStyleSheetSkin(Me)


        __ctrl.ID = "cmbFooterType"

        __ctrl.Attributes.Add("Style", "width: 98%;")

        ' Fills the type list's own Items collection in the order given by the helper.
        Me.__BuildControl__control80(__ctrl.Items)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control85 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control85() As System.Web.UI.WebControls.ImageButton
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = New System.Web.UI.WebControls.ImageButton

        __ctrl.TemplateControl = Me

        __ctrl.ApplyStyleSheetSkin(Me)


        ' The image path is relative and is resolved against this page's folder, one level up into
        ' Img.
        __ctrl.ImageUrl = "../Img/OK.png"

        __ctrl.Attributes.Add("Style", "padding: 1px")

        ' The click raises Command with CommandName AddRow and bubbles it to parent containers;
        ' whatever handles it tells this button apart from ClearTxt by this string alone.
        __ctrl.CommandName = "AddRow"

        ' The CSS class NewButton is written as the rendered class attribute.
        __ctrl.CssClass = "NewButton"

        __ctrl.ID = "imgAdd"

        ' ToolTip renders as the title attribute, shown on hover.
        __ctrl.ToolTip = "Add Item"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control86 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control86() As System.Web.UI.WebControls.ImageButton
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = New System.Web.UI.WebControls.ImageButton

        __ctrl.TemplateControl = Me

        __ctrl.ApplyStyleSheetSkin(Me)


        __ctrl.ImageUrl = "../Img/Clear.png"

        __ctrl.Attributes.Add("Style", "padding: 1px")

        ' ClearTxt is the command string that separates this button's click from AddRow's in any
        ' bubbled command handler.
        __ctrl.CommandName = "ClearTxt"

        __ctrl.CssClass = "NewButton"

        __ctrl.ID = "imgbtnclear"

        __ctrl.ToolTip = "Clear"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control87 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control87() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "hidden")

        ' These three hidden fields get no binding handler and no client events here; they post
        ' back whatever client script or server code puts in them, and start empty.
        __ctrl.ID = "hidfootersucode"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control88 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control88() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "hidden")

        ' Like the other footer hidden fields, this value is posted with the form and readable on
        ' the server after postback.
        __ctrl.ID = "hidfooterbatchqty"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control89 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control89() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me

        __ctrl.Attributes.Add("type", "hidden")

        ' The last control built in this file; it holds no value until other code assigns one.
        __ctrl.ID = "hidfooterdoctype"

        Return __ctrl
    End Function

End Class
End Namespace
