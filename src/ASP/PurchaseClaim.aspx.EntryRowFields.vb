Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacystore_purchaseclaim_aspx
    Inherits Global.PharmacyStore_PurchaseClaim

    ''' <summary>
    ''' Builds the footer's hidfooterdocno field as a hidden input. TemplateControl is set to this
    ''' page before the control joins the footer, and the explicit type attribute makes it render as
    ''' type="hidden". No DataBinding handler is attached, so binding the repeater leaves its value
    ''' untouched.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control90() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterdocno"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfooterdocdt the same way. __BuildControl__control62 adds it right after
    ''' hidfooterdocno in the footer's last cell, so the two hidden fields sit next to each other in
    ''' the rendered markup.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control91() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterdocdt"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfooteritcslno. It lives inside the repeater footer, and a RepeaterItem is a naming
    ''' container, so its ID only has to be unique within that footer. Unlike hdnMode or hidtotal,
    ''' it is not stored in a page field, so server code reaches it through the footer item.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control92() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooteritcslno"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfooterprate. The head script reads it as #rptPurchaseClaim_hidfooterprate and
    ''' rewrites a non-empty value with toFixed(InveDecimal). Renaming this ID or the repeater would
    ''' silently stop that formatting, because the jQuery selector would match nothing.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control93() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterprate"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfooterpcnstval. Like its neighbours it starts with no value attribute, so until
    ''' something fills it, the posted value is an empty string.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control94() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterpcnstval"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfooterpurtype, the sixth of the hidden fields that follow the image buttons in the
    ''' footer's last cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control95() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterpurtype"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfootermrptype. Server code must locate it by this exact ID in the footer item's
    ''' controls.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control96() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootermrptype"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfootermrprate. The head script formats it the same way as hidfooterprate: for
    ''' example, with InveDecimal 2 a value of 12.5 is rewritten as 12.50, and an empty value is
    ''' left alone.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control97() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootermrprate"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfooteritnstrip. It is added in the footer's last cell between hidfootermrprate and
    ''' hidfooteritnbox.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control98() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooteritnstrip"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfooteritnbox, with the same hidden-input setup and no binding handler.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control99() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooteritnbox"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfootertxcode. It is the last hidden field declared on the first declaration line
    ''' of __BuildControl__control62, and it is added just before hidfooterorigmrp.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control100() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootertxcode"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfooterorigmrp. Because it is a plain HtmlInputHidden, whatever value the browser
    ''' posts back is loaded into it on postback.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control101() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterorigmrp"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfooterbarcode, added after hidfooterorigmrp in the footer's last cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control102() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterbarcode"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfooterPQoh. HTML ids and jQuery ID selectors are case-sensitive, so client script
    ''' must use this mixed-case spelling exactly.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control103() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterPQoh"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfooterstockable, the next hidden field in the footer's fixed sequence.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control104() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterstockable"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfooterbatchrqd. Its position in the footer depends only on the order of calls in
    ''' __BuildControl__control62.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control105() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfooterbatchrqd"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfootsalper. Its prefix is hidfoot rather than hidfooter, and lookups must use it
    ''' as it stands.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control106() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootsalper"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidfootitemslno, the last control added to the footer before the closing row and
    ''' table markup.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control107() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidfootitemslno"
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the repeater footer with one entry row, id lstrow. Each control comes from its own
    ''' builder and is added through IParserAccessor, with literal markup in between, so the order
    ''' of the AddParsedSubObject calls is exactly the order of the rendered HTML. The row holds
    ''' text inputs, two drop-down lists, two image buttons and a long run of hidden fields, and
    ''' then the footer closes the table.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control62(ByVal __ctrl As Control)
        Dim text1, text6, text7, text8 As HtmlInputText
        Dim list2 As DropDownList
        Dim image1, image2 As ImageButton
        Dim hidden4, hidden5, hidden6, hidfooterdocno, hidden1, hidfooterdocdt, hidfooteritcslno, hidfooterprate, hidfooterpcnstval, hidfooterpurtype, hidfootermrptype, hidfootermrprate, hidfooteritnstrip, hidfooteritnbox, hidfootertxcode As HtmlInputHidden
        Dim text2 As HtmlInputText
        Dim hidfooterorigmrp, hidfooterbarcode, hidfooterPQoh, hidfooterstockable, hidfooterbatchrqd, hidfootsalper, hidfootitemslno, hidden2 As HtmlInputHidden
        Dim text3 As HtmlInputText
        Dim hidden3 As HtmlInputHidden
        Dim text4 As HtmlInputText
        Dim list1 As DropDownList
        Dim text5 As HtmlInputText
        ' The footer RepeaterItem is passed in. Casting it to IParserAccessor lets children be
        ' appended the same way the page parser appends them, so each one lands in the item's
        ' Controls collection in sequence.
        Dim parser As IParserAccessor = __ctrl
        ' The literal opens the entry row and its first two cells. The matching closing tags for
        ' the row and the table come only in the final literal of this method.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <tr bgcolor=""#f0efef"" id=""lstrow"">" & vbCrLf & "                                        <td style=""width: 1%""></td>" & vbCrLf & "                                        <td style=""width: 20%;"">" & vbCrLf & "                                            "))
        text1 = __BuildControl__control63()
        parser.AddParsedSubObject(text1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden1 = __BuildControl__control64()
        parser.AddParsedSubObject(hidden1)
        ' The footer row has eleven cells, with widths of 1, 20, 10, 6, 5, 4, 5, 5, 5, 5 and 4
        ' percent. The static strings of __BuildControl__control110 and __BuildControl__control115
        ' together also lay out eleven cells, so adding or removing a cell here needs a matching
        ' change there to keep the columns aligned.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            "))
        text2 = __BuildControl__control65()
        parser.AddParsedSubObject(text2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden2 = __BuildControl__control66()
        parser.AddParsedSubObject(hidden2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 6%;"">" & vbCrLf & "                                            "))
        text3 = __BuildControl__control67()
        parser.AddParsedSubObject(text3)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden3 = __BuildControl__control68()
        parser.AddParsedSubObject(hidden3)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            "))
        text4 = __BuildControl__control69()
        parser.AddParsedSubObject(text4)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        " & vbCrLf & "                                        <td style=""width: 4%;"">" & vbCrLf & "                                            "))
        list1 = __BuildControl__control70()
        parser.AddParsedSubObject(list1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            "))
        text5 = __BuildControl__control75()
        parser.AddParsedSubObject(text5)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            "))
        text6 = __BuildControl__control76()
        parser.AddParsedSubObject(text6)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            "))
        text7 = __BuildControl__control77()
        parser.AddParsedSubObject(text7)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            "))
        text8 = __BuildControl__control78()
        parser.AddParsedSubObject(text8)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            "))
        list2 = __BuildControl__control79()
        parser.AddParsedSubObject(list2)
        ' The last cell gets extra padding and holds both image buttons followed by every hidden
        ' field of the footer, so all of the hidden values travel inside this one table cell.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 4%; padding-top: 8px; padding-left: 4px;"">" & vbCrLf & "                                            "))
        image1 = __BuildControl__control85()
        parser.AddParsedSubObject(image1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        image2 = __BuildControl__control86()
        parser.AddParsedSubObject(image2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden4 = __BuildControl__control87()
        parser.AddParsedSubObject(hidden4)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden5 = __BuildControl__control88()
        parser.AddParsedSubObject(hidden5)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden6 = __BuildControl__control89()
        parser.AddParsedSubObject(hidden6)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        ' From here on the hidden fields come from the builders at the top of this file, added in
        ' the same order as their numbering, from __BuildControl__control90 to
        ' __BuildControl__control107.
        hidfooterdocno = __BuildControl__control90()
        parser.AddParsedSubObject(hidfooterdocno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidfooterdocdt = __BuildControl__control91()
        parser.AddParsedSubObject(hidfooterdocdt)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidfooteritcslno = __BuildControl__control92()
        parser.AddParsedSubObject(hidfooteritcslno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidfooterprate = __BuildControl__control93()
        parser.AddParsedSubObject(hidfooterprate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                             "))
        hidfooterpcnstval = __BuildControl__control94()
        parser.AddParsedSubObject(hidfooterpcnstval)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidfooterpurtype = __BuildControl__control95()
        parser.AddParsedSubObject(hidfooterpurtype)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidfootermrptype = __BuildControl__control96()
        parser.AddParsedSubObject(hidfootermrptype)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidfootermrprate = __BuildControl__control97()
        parser.AddParsedSubObject(hidfootermrprate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidfooteritnstrip = __BuildControl__control98()
        parser.AddParsedSubObject(hidfooteritnstrip)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidfooteritnbox = __BuildControl__control99()
        parser.AddParsedSubObject(hidfooteritnbox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidfootertxcode = __BuildControl__control100()
        parser.AddParsedSubObject(hidfootertxcode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidfooterorigmrp = __BuildControl__control101()
        parser.AddParsedSubObject(hidfooterorigmrp)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidfooterbarcode = __BuildControl__control102()
        parser.AddParsedSubObject(hidfooterbarcode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidfooterPQoh = __BuildControl__control103()
        parser.AddParsedSubObject(hidfooterPQoh)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidfooterstockable = __BuildControl__control104()
        parser.AddParsedSubObject(hidfooterstockable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidfooterbatchrqd = __BuildControl__control105()
        parser.AddParsedSubObject(hidfooterbatchrqd)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidfootsalper = __BuildControl__control106()
        parser.AddParsedSubObject(hidfootsalper)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidfootitemslno = __BuildControl__control107()
        parser.AddParsedSubObject(hidfootitemslno)
        ' Closes the entry row and the whole table. The footer therefore has to be the last
        ' template the repeater renders, or markup after it would fall outside the table.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    </table>" & vbCrLf & "                                "))
    End Sub

    ''' <summary>
    ''' Creates the repeater and stores it in rptPurchaseClaim before anything else, so page code
    ''' can bind it. The three templates are only delegates here: the repeater calls them later,
    ''' while it builds its header, each data item and its footer during data binding or when it
    ''' rebuilds from view state.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlrptPurchaseClaim() As Repeater
        Dim ctrl As New Repeater()
        rptPurchaseClaim = ctrl
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control14))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control15))
        ' The footer template, __BuildControl__control62, supplies the entry row and the hidden
        ' fields that the head script addresses with the rptPurchaseClaim_ prefix.
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control62))
        ctrl.ID = "rptPurchaseClaim"
        Return ctrl
    End Function

    ''' <summary>
    ''' Adds one literal taken from the string resource, 2004 characters starting at offset 49760.
    ''' That offset is exactly where the header template's chunk ends: 47654 + 2106 = 49760.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control108(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(49760, 2004, True))
    End Sub

    ''' <summary>
    ''' Builds a literal for an item row that mixes fixed markup with bound text.
    ''' DataBoundLiteralControl(3, 2) holds three static strings and two bound strings, and it
    ''' renders them interleaved: static 0, bound 0, static 1, bound 1, static 2. The row number and
    ''' the description therefore land in the 1% and 20% cells.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control110() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                    <tr bgcolor=""#f0efef"" class=""ItemClass"">" & vbCrLf & "                                        <td style=""width: 1%"">" & vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 20%;"">" & vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                            ")
        ' Without this handler the two bound slots stay empty, and the row would render with blank
        ' number and description cells.
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control110
        Return ctrl
    End Function

    ''' <summary>
    ''' Runs when the repeater binds an item. BindingContainer must be a RepeaterItem, so the cast
    ''' fails if this control is placed outside a repeater template.
    ''' </summary>
    Public Sub __DataBind__control110(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(target.BindingContainer, RepeaterItem)
        ' ItemIndex is zero-based, so one is added to show a 1-based row number: the third data
        ' row has ItemIndex 2 and shows 3.
        target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        ' DataItem is indexed by column name through late binding, so a missing ITC_DESC column
        ' fails at bind time. A DBNull value converts to an empty string.
        target.SetDataBoundString(1, Convert.ToString(container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the per-item hidden field hdnItemSlno. Each repeater item gets its own copy, which is
    ''' why it is not stored in a page field.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control111() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemSlno"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control111
        Return ctrl
    End Function

    Public Sub __DataBinding__control111(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        ' Copies ITC_SLNO from the bound row. DBNull converts to an empty string, and the value is
        ' formatted with the current culture.
        target.Value = Convert.ToString(container.DataItem("ITC_SLNO"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hdnItemCode for each item. Its value is filled from IT_CODE when the item binds.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control112() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemCode"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control112
        Return ctrl
    End Function

    Public Sub __DataBinding__control112(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        ' A data item without an IT_CODE column makes this late-bound lookup throw during
        ' DataBind.
        target.Value = Convert.ToString(container.DataItem("IT_CODE"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hdnItemDocNo. Like the other item fields, its value is set only by its DataBinding
    ''' handler.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control113() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemDocNo"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control113
        Return ctrl
    End Function

    Public Sub __DataBinding__control113(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        ' Stores ITC_DOCNO as text. Numbers and dates are formatted with
        ' CultureInfo.CurrentCulture, so the posted string depends on the request culture.
        target.Value = Convert.ToString(container.DataItem("ITC_DOCNO"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds hdnItemDocType, the fourth hidden field carrying keys of the bound row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control114() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemDocType"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control114
        Return ctrl
    End Function

    Public Sub __DataBinding__control114(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        ' Copies ITC_DOCTYPE, turning DBNull into an empty string.
        target.Value = Convert.ToString(container.DataItem("ITC_DOCTYPE"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the rest of the item row as one literal with ten static strings and nine bound
    ''' strings. Each bound value falls between two static pieces, starting in the 10% cell. The
    ''' last static string closes the row with &lt;/tr&gt;.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control115() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(10, 9)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            ")
        ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 6%;"">" & vbCrLf & "                                            ")
        ctrl.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                            ")
        ctrl.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 4%;"">" & vbCrLf & vbCrLf & "                                            ")
        ctrl.SetStaticString(4, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                             ")
        ctrl.SetStaticString(5, vbCrLf & "                                           " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                           " & vbCrLf & "                                               ")
        ctrl.SetStaticString(6, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                           " & vbCrLf & "                                               ")
        ctrl.SetStaticString(7, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                               ")
        ctrl.SetStaticString(8, vbCrLf & "                                           " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            ")
        ctrl.SetStaticString(9, vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                ")
        ' __DataBind__control115 must supply all nine bound strings. Any slot it leaves unset
        ' renders as an empty cell.
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control115
        Return ctrl
    End Function

End Class
End Namespace
