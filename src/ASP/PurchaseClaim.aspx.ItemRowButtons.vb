' Builds the controls of each row of a page's Repeater: an edit image button, a delete image
' button and nineteen hidden inputs. Each __BuildControl__ function creates one control, sets its
' appearance and ID, and attaches a matching __DataBinding__ handler. When the row is data-bound,
' that handler reaches the row through BindingContainer. It then writes either the row's one-based
' number into the button's CommandArgument or one column of the row's data item into the hidden
' input's Value. The functions share no state: every value comes from the RepeaterItem at binding
' time. Every conversion to text uses the current culture, so numbers and dates render in the
' request thread's format.
Namespace ASP
Partial Class pharmacystore_purchaseclaim_aspx
    Inherits Global.PharmacyStore_PurchaseClaim

    ''' <summary>
    ''' Creates the row's edit button. A click raises the button's Command event, which bubbles
    ''' through the RepeaterItem to the Repeater's ItemCommand. It carries CommandName "EditRow" and
    ''' the row number set in the binding handler. DebuggerNonUserCode makes the debugger step over
    ''' this body.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As System.Web.UI.WebControls.ImageButton
        Dim ctrl As New System.Web.UI.WebControls.ImageButton

        ' Making the page the template control lets the relative path "../Img/Edit.png" be
        ' resolved from the page's own directory when the image URL is rendered.
        ctrl.TemplateControl = Me

        ' The theme skin is applied before any property is set, so the explicit values below win
        ' over whatever an ImageButton skin in the page's style-sheet theme supplies.
        ctrl.ApplyStyleSheetSkin(Me)
        ' RepeaterItem is a naming container, so this same ID repeats in every row without
        ' clashing. Each row renders its own client ID, and the item's FindControl("ImageButton1")
        ' returns only that row's button.
        ctrl.ID = "ImageButton1"
        ctrl.ImageUrl = "../Img/Edit.png"
        ' The padding goes in as a literal style attribute, rendered alongside the NewButton CSS
        ' class.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 1px")
        ' A Command handler compares against this exact string, so renaming it here needs the same
        ' change wherever it is matched.
        ctrl.CommandName = "EditRow"
        ctrl.CssClass = "NewButton"
        ctrl.ToolTip = "Edit Item"
        ' The handler is attached now but runs only when the row is data-bound, by which time the
        ' RepeaterItem holds its ItemIndex.
        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control37)

        __BuildControl__control37 = ctrl

    End Function

    ''' <summary>
    ''' Runs once per row during binding. For the third row, ItemIndex is 2, so CommandArgument
    ''' becomes "3".
    ''' </summary>
    Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.WebControls.ImageButton
        ctrl = CType(sender, System.Web.UI.WebControls.ImageButton)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        ' BindingContainer is the nearest data-binding container. If this button ever sits in
        ' something other than a RepeaterItem, CType throws InvalidCastException here and binding
        ' of the row fails.
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' The row number is one-based, like the row's hidItemSlno, which ItemCommand matches it against.
        ctrl.CommandArgument = System.Convert.ToString((container.ItemIndex + 1), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    ''' <summary>
    ''' Creates the row's delete button. It differs from the edit button only in ID, image,
    ''' attributes and CommandName "DeleteRow". Both buttons carry the same CommandArgument, so an
    ''' ItemCommand handler can tell them apart only by CommandName.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As System.Web.UI.WebControls.ImageButton
        Dim ctrl As New System.Web.UI.WebControls.ImageButton

        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgDelete"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Clear")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 1px; cursor: pointer;")
        ctrl.CssClass = "NewButton"
        ctrl.ImageUrl = "../Img/Clear.png"
        ctrl.ToolTip = "Delete Row"
        ctrl.CommandName = "DeleteRow"
        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control38)

        __BuildControl__control38 = ctrl

    End Function

    ''' <summary>
    ''' Gives the delete button the same one-based number as the edit button in its row, so for the
    ''' first row both buttons carry "1".
    ''' </summary>
    Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.WebControls.ImageButton
        ctrl = CType(sender, System.Web.UI.WebControls.ImageButton)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ctrl.CommandArgument = System.Convert.ToString((container.ItemIndex + 1), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    ''' <summary>
    ''' Creates the first of the row's hidden inputs; all nineteen follow this pattern of a fixed
    ''' ID, a type attribute and a binding handler that copies one column. A hidden input is a form
    ''' field, so its Value is rendered into the page and posted back with the form. On a postback,
    ''' server code can therefore read each row's value from its RepeaterItem.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        ' HtmlInputHidden already renders as type hidden; setting the attribute again leaves that
        ' unchanged.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Like every ID here, this one only needs to be unique within its RepeaterItem. Each row
        ' renders its own client ID, so the posted field name differs per row.
        ctrl.ID = "hiditemsucode"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control39)

        __BuildControl__control39 = ctrl

    End Function

    ''' <summary>
    ''' DataItem is typed Object, so DataItem("SU_CODE") is a late-bound call on the data item's
    ''' default member, resolved at run time. The row's data object must accept a string column key,
    ''' otherwise the call throws while the row binds.
    ''' </summary>
    Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' Convert.ToString turns both Nothing and DBNull into an empty string, so a null column
        ' value gives an empty hidden field instead of an exception.
        ctrl.Value = System.Convert.ToString(container.DataItem("SU_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiditembatchqty"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control40)

        __BuildControl__control40 = ctrl

    End Function

    Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' If ITNBATCH_QTY holds a number, the current culture picks the decimal separator. For
        ' example, 2.5 renders as "2.5" under a culture using a point and as "2,5" under one using
        ' a comma, so code that parses this field back must use the same culture.
        ctrl.Value = System.Convert.ToString(container.DataItem("ITNBATCH_QTY"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hiditemdocno, hiditemdocdt and hiditemitcslno, built next, carry the other document
        ' columns of the same row. Reading all of them through one RepeaterItem's FindControl
        ' keeps the values from a single row.
        ctrl.ID = "hiditemdoctype"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control41)

        __BuildControl__control41 = ctrl

    End Function

    Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ctrl.Value = System.Convert.ToString(container.DataItem("ITC_DOCTYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiditemdocno"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control42)

        __BuildControl__control42 = ctrl

    End Function

    Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ctrl.Value = System.Convert.ToString(container.DataItem("ITC_DOCNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiditemdocdt"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control43)

        __BuildControl__control43 = ctrl

    End Function

    Public Sub __DataBinding__control43(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' If ITD_DOCDATE holds a DateTime, Convert.ToString with a culture applies that culture's
        ' general pattern: short date followed by long time. The text therefore includes a time
        ' part, and its day and month order depends on the request culture.
        ctrl.Value = System.Convert.ToString(container.DataItem("ITD_DOCDATE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiditemitcslno"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control44)

        __BuildControl__control44 = ctrl

    End Function

    Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' The ITC_SLNO value comes from the data and is independent of the one-based position the
        ' buttons carry from ItemIndex. The two agree only if the data happens to be numbered that
        ' way in bound order.
        ctrl.Value = System.Convert.ToString(container.DataItem("ITC_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiditemprate"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control45)

        __BuildControl__control45 = ctrl

    End Function

    Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' ITN_PRATE follows the same culture rule for its decimal separator as the batch quantity
        ' field.
        ctrl.Value = System.Convert.ToString(container.DataItem("ITN_PRATE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Unlike its neighbours, this ID begins with hidp rather than hiditem; lookups must use it
        ' exactly as written.
        ctrl.ID = "hidpcnstval"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control46)

        __BuildControl__control46 = ctrl

    End Function

    Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ctrl.Value = System.Convert.ToString(container.DataItem("ITN_PCNSTVAL"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiditempurtype"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control47)

        __BuildControl__control47 = ctrl

    End Function

    ''' <summary>
    ''' ITN_PURTYPE, ITN_MRPTYPE and ITN_MRPRATE fill hiditempurtype, hiditemmrptype and
    ''' hiditemmrprate in that order. If the rate is numeric, it follows the same culture rule as
    ''' the other number fields.
    ''' </summary>
    Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ctrl.Value = System.Convert.ToString(container.DataItem("ITN_PURTYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiditemmrptype"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control48)

        __BuildControl__control48 = ctrl

    End Function

    Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ctrl.Value = System.Convert.ToString(container.DataItem("ITN_MRPTYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiditemmrprate"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control49)

        __BuildControl__control49 = ctrl

    End Function

    Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ctrl.Value = System.Convert.ToString(container.DataItem("ITN_MRPRATE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiditemitnstrip"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control50)

        __BuildControl__control50 = ctrl

    End Function

    Public Sub __DataBinding__control50(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ctrl.Value = System.Convert.ToString(container.DataItem("ITN_STRIP"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID hiditemitnbox is filled from column ITN_PACK, not from a column matching the ID,
        ' so search by this ID when tracing that column.
        ctrl.ID = "hiditemitnbox"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control51)

        __BuildControl__control51 = ctrl

    End Function

    Public Sub __DataBinding__control51(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ctrl.Value = System.Convert.ToString(container.DataItem("ITN_PACK"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiditemtxcode"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control52)

        __BuildControl__control52 = ctrl

    End Function

    Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ctrl.Value = System.Convert.ToString(container.DataItem("TX_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hiditemorigmrp is filled from ITN_ORIGINALMRP, and hiditemmrprate above from
        ' ITN_MRPRATE; the two fields hold separate values of the same row.
        ctrl.ID = "hiditemorigmrp"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control53)

        __BuildControl__control53 = ctrl

    End Function

    Public Sub __DataBinding__control53(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ctrl.Value = System.Convert.ToString(container.DataItem("ITN_ORIGINALMRP"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiditembarcode"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control54)

        __BuildControl__control54 = ctrl

    End Function

    Public Sub __DataBinding__control54(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' PDN_BARCODE is written as text; if the column is a string, its characters pass through
        ' unchanged, leading zeros included.
        ctrl.Value = System.Convert.ToString(container.DataItem("PDN_BARCODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The mixed-case ID hiditemPQoh is filled from ITN_QOH; if that column is numeric, it too
        ' renders with the current culture's separators.
        ctrl.ID = "hiditemPQoh"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control55)

        __BuildControl__control55 = ctrl

    End Function

    Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ctrl.Value = System.Convert.ToString(container.DataItem("ITN_QOH"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiditemstockable"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control56)

        __BuildControl__control56 = ctrl

    End Function

    Public Sub __DataBinding__control56(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' MCC_STOCKABLE and, in the last handler, MCC_BATCHRQD are copied in their text form. A
        ' Boolean column arrives as "True" or "False", and a numeric flag arrives as its digits.
        ctrl.Value = System.Convert.ToString(container.DataItem("MCC_STOCKABLE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiditembatchrqd"

        AddHandler ctrl.DataBinding, New EventHandler(AddressOf Me.__DataBinding__control57)

        __BuildControl__control57 = ctrl

    End Function

    Public Sub __DataBinding__control57(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' Last of the row's columns. Like every field here, the hidden input's Value stays unset
        ' until the row is data-bound.
        ctrl.Value = System.Convert.ToString(container.DataItem("MCC_BATCHRQD"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


End Class
End Namespace
