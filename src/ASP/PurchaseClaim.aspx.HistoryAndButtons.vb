' Builds in code part of the purchase claim page's control tree: the claim history panel with its
' search inputs and result repeater, the fixed footer of action buttons, the UpdatePanel that
' wraps the main content, and the form that holds the ScriptManager, popups and a hidden iframe.
' Each builder creates one control, stores it in the page's matching field where there is one,
' sets its ID, styles and attributes, and returns it. Container builders call the child builders
' and add their results, mixed with static markup literals, through IParserAccessor in render
' order. Repeater rows and the UpdatePanel content are built through compiled templates. Per-row
' values are filled in DataBinding handlers when the repeater is data-bound.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class pharmacystore_purchaseclaim_aspx
        Inherits Global.PharmacyStore_PurchaseClaim

        ''' <summary>
        ''' Fills the seven data-bound slots of a history row literal when its repeater item
        ''' data-binds. The sender is the literal, and its BindingContainer is the RepeaterItem
        ''' whose DataItem supplies the columns. Slot numbers 0 to 6 must stay in step with the
        ''' literal's fixed strings, since each slot renders between two of them in the row.
        ''' </summary>
        Public Sub __DataBind__control120(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            ' The cast holds because the literal lives in the repeater's item template; a literal
            ' bound outside a RepeaterItem would make it fail.
            item = CType(literal.BindingContainer, RepeaterItem)
            ' ItemIndex is zero-based, so adding one gives a serial number starting at 1: the
            ' third row, ItemIndex 2, shows 3.
            literal.SetDataBoundString(0, System.Convert.ToString(item.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, System.Convert.ToString(item.DataItem("PC_NO"), System.Globalization.CultureInfo.CurrentCulture))
            ' The raw pcd_date value passes through CDate before it is formatted with the
            ' dd/MM/yyyy pattern, so the column must hold something CDate accepts.
            literal.SetDataBoundString(2, System.Convert.ToString(New Global.GenFunction().GetDateString(CDate(item.DataItem("pcd_date")), "dd/MM/yyyy"), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(3, System.Convert.ToString(item.DataItem("SUC_NAME"), System.Globalization.CultureInfo.CurrentCulture))
            ' Only the value "C" shows Cash; any other pcc_cacr value shows Credit.
            literal.SetDataBoundString(4, System.Convert.ToString(IIf(item.DataItem("pcc_cacr") = "C", "Cash", "Credit"), System.Globalization.CultureInfo.CurrentCulture))
            ' The amount is written with the current culture, so its decimal separator follows the
            ' culture of the request.
            literal.SetDataBoundString(5, System.Convert.ToString(item.DataItem("PCN_AMOUNT"), System.Globalization.CultureInfo.CurrentCulture))
            ' Only "Y" marks the row Cancelled; any other value leaves the cell text empty.
            literal.SetDataBoundString(6, System.Convert.ToString(IIf(item.DataItem("PCC_CANCEL") = "Y", "Cancelled", ""), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Builds the row's view ImageButton. Its CommandName "Edit" and the per-row
        ''' CommandArgument set during data binding travel with the Command event, which bubbles
        ''' from the button up through the repeater item to the repeater.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control121() As ImageButton
            Dim button As New ImageButton()
            ' Setting TemplateControl to the page lets the button, created inside a template,
            ' resolve its relative ImageUrl against the page.
            button.TemplateControl = Me
            ' The skin is applied before the explicit properties below, so the values set here
            ' override any matching skin values.
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btnedit"
            button.ImageUrl = "../Img/view.png"
            ' The style goes through IAttributeAccessor as a raw attribute, so it renders next to
            ' the NewButton class instead of through the typed style properties.
            CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px; margin-top: 0px;")
            button.CommandName = "Edit"
            button.CssClass = "NewButton"
            button.ToolTip = "View"
            ' Values that depend on the row are set later, in the DataBinding handler, because at
            ' build time the item has no data yet.
            AddHandler button.DataBinding, AddressOf Me.__DataBinding__control121
            Return button
        End Function

        ''' <summary>
        ''' Runs when the view button data-binds. It hides the button for rows whose PCC_CANCEL is
        ''' not "N" and stores the row's PCC_SLNO as its command argument.
        ''' </summary>
        Public Sub __DataBinding__control121(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim item As RepeaterItem
            Dim button As ImageButton = CType(sender, ImageButton)
            item = CType(button.BindingContainer, RepeaterItem)
            ' A row with "Y" loses its button. So does a row with any value other than "N", even
            ' though the Cancelled cell is blank for such a row.
            button.Visible = item.DataItem("PCC_CANCEL") = "N"
            ' The serial number is carried as culture-formatted text, so code reading
            ' CommandArgument gets a string it must parse back.
            button.CommandArgument = System.Convert.ToString(item.DataItem("PCC_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Item template builder for RptView, called once for each repeater item to fill that
        ''' item's container with the row's controls.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control118(ByVal ctrl As Control)
            Dim hiddenField As HtmlInputHidden
            Dim literal As DataBoundLiteralControl
            Dim viewButton As ImageButton
            Dim parser As IParserAccessor = ctrl
            ' Controls render in the order they are added. This literal opens the row and its first
            ' cell, the row literal's fixed strings open the others, and the last literal closes the row.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <tr bgcolor=""#f0efef"" id=""lstrow"">" & vbCrLf & "                                        <td style=""width: 3%; text-align:right; "">" & vbCrLf & "                                            "))
            ' Keep this order: moving the view button ahead of the row literal would place it
            ' before the row's data cells instead of after them.
            hiddenField = __BuildControl__control119()
            parser.AddParsedSubObject(hiddenField)
            literal = __BuildControl__control120()
            parser.AddParsedSubObject(literal)
            viewButton = __BuildControl__control121()
            parser.AddParsedSubObject(viewButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
        End Sub

        ''' <summary>
        ''' Creates the history repeater and stores it in RptView before its templates are attached,
        ''' so page code can bind data to it through that field.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRptView() As Repeater
            Dim repeater As New Repeater()
            RptView = repeater
            ' The header comes from __BuildControl__control117, each data row from __BuildControl__control118.
            repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control117))
            repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control118))
            repeater.ID = "RptView"
            Return repeater
        End Function

        ''' <summary>
        ''' Hidden input kept in the hidpc_no field. It renders inside DivView after the repeater,
        ''' so its value posts back with the form only while DivView is shown.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidpc_no() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidpc_no = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidpc_no"
            Return hidden
        End Function

        ''' <summary>
        ''' Builds the Close button for the history view's bottom bar.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlBtnCancel() As Button
            Dim button As New Button()
            BtnCancel = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "BtnCancel"
            button.CssClass = "NewButton"
            button.Text = " Close "
            button.ToolTip = "Close Window"
            CType(button, IAttributeAccessor).SetAttribute("Style", "min-width: 100px;height:30px")
            Return button
        End Function

        ''' <summary>
        ''' Fixed bar that holds only the history view's Close button. It is nested in DivView, so
        ''' it appears and disappears with that panel.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDivViewBtons() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivViewBtons = div
            div.ID = "DivViewBtons"
            CType(div, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
            ' box-sizing border-box keeps the 13px padding inside the 100% width, so the fixed bar
            ' does not spill past the window's side.
            CType(div, IAttributeAccessor).SetAttribute("style", "position: fixed;bottom: 1px;background-color: #f1f1f1;width: 100%;padding: 13px;text-align: right;box-sizing: border-box;")
            Dim cancelButton As Button
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            cancelButton = __BuildControlBtnCancel()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return div
        End Function

        ''' <summary>
        ''' Builds the history panel: a hidden mode field, a row of filter labels and inputs with
        ''' search and clear buttons, the result repeater, the hidpc_no field and the Close bar, in
        ''' render order.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDivView() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivView = div
            div.TemplateControl = Me
            div.ID = "DivView"
            ' Visible False keeps the whole panel, with its filters, repeater and bottom bar, out
            ' of the rendered page until server code sets it to True. Unlike display:none, this
            ' cannot be undone by client script alone.
            div.Visible = False
            CType(div, IAttributeAccessor).SetAttribute("style", "margin-top: 33px; height:98%;")
            Dim modeTypeField, supplierHistoryField As HtmlInputHidden
            Dim searchButton, clearButton As HtmlInputButton
            Dim repeater As Repeater
            Dim pcNoField As HtmlInputHidden
            Dim viewButtonsDiv, span1Label As HtmlGenericControl
            Dim fromDateBox As HtmlInputText
            Dim span2Label As HtmlGenericControl
            Dim toDateBox As HtmlInputText
            Dim span3Label As HtmlGenericControl
            Dim docNoBox As HtmlInputText
            Dim span4Label As HtmlGenericControl
            Dim supplierHistoryBox As HtmlInputText
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                          "))
            modeTypeField = __BuildControlhdnModeType()
            parser.AddParsedSubObject(modeTypeField)
            ' Static markup is read from the page's resource string instead of an inline literal.
            ' The literals that follow begin with </td>, so the cell around the first label must
            ' be opened by this markup.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(54259, 374, True))
            span1Label = __BuildControlSpan1()
            parser.AddParsedSubObject(span1Label)
            ' Each label and input pair gets its own cell: a label span, then the box from
            ' txtFromDate, txtToDate, txtDocNoSearch or txtSupplier_history.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style="""">" & vbCrLf & "                                        "))
            fromDateBox = __BuildControltxtFromDate()
            parser.AddParsedSubObject(fromDateBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:5%;"">" & vbCrLf & "                                        "))
            span2Label = __BuildControlSpan2()
            parser.AddParsedSubObject(span2Label)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style="""">" & vbCrLf & "                                        "))
            toDateBox = __BuildControltxtToDate()
            parser.AddParsedSubObject(toDateBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:3%;"">" & vbCrLf & "                                        "))
            span3Label = __BuildControlSpan3()
            parser.AddParsedSubObject(span3Label)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style="""">" & vbCrLf & "                                        "))
            docNoBox = __BuildControltxtDocNoSearch()
            parser.AddParsedSubObject(docNoBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:5%;"">" & vbCrLf & "                                        "))
            span4Label = __BuildControlSpan4()
            parser.AddParsedSubObject(span4Label)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style="""">" & vbCrLf & "                                        "))
            supplierHistoryBox = __BuildControltxtSupplier_history()
            parser.AddParsedSubObject(supplierHistoryBox)
            ' The supplier text box and the hidSupplier_history hidden field share one cell, so
            ' the hidden value travels beside the visible text.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            supplierHistoryField = __BuildControlhidSupplier_history()
            parser.AddParsedSubObject(supplierHistoryField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style="""">" & vbCrLf & "                                        "))
            searchButton = __BuildControlbtnSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style="""">" & vbCrLf & "                                        "))
            clearButton = __BuildControlbtnClear()
            parser.AddParsedSubObject(clearButton)
            ' A second resource-based block sits between the filter row and the repeater; the
            ' repeater's header and rows render right after it.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(54633, 334, True))
            repeater = __BuildControlRptView()
            parser.AddParsedSubObject(repeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            pcNoField = __BuildControlhidpc_no()
            parser.AddParsedSubObject(pcNoField)
            ' This literal closes a div that earlier static markup opened, so hidpc_no lands
            ' inside that div and DivViewBtons lands after it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        "))
            viewButtonsDiv = __BuildControlDivViewBtons()
            parser.AddParsedSubObject(viewButtonsDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return div
        End Function

        ''' <summary>
        ''' Hidden input kept in the hdnChanged field. It renders inside the footer, so its value
        ''' posts back with every submit of the form and server code reads it through the field.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnChanged() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnChanged = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnChanged"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidSuplierWiseParam() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidSuplierWiseParam = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidSuplierWiseParam"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnNetAmount() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnNetAmount = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnNetAmount"
            Return hidden
        End Function

        ''' <summary>
        ''' The float:left in its style pulls the history button to the far side of the
        ''' right-aligned footer, apart from the other buttons.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnClaimHistory() As Button
            Dim button As New Button()
            btnClaimHistory = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btnClaimHistory"
            button.CssClass = "NewButton"
            button.Text = " Purchase Claim History "
            button.ToolTip = "Purchase Claim History"
            CType(button, IAttributeAccessor).SetAttribute("Style", "min-width: 100px;height:30px;float: left; margin-left: 10px;")
            Return button
        End Function

        ''' <summary>
        ''' AccessKey N renders as accesskey="N", the browser shortcut that the label's Alt+N refers
        ''' to.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnAddNew() As Button
            Dim button As New Button()
            btnAddNew = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btnAddNew"
            button.CssClass = "NewButton"
            button.Text = " New [Alt+N] "
            button.ToolTip = "Add New"
            CType(button, IAttributeAccessor).SetAttribute("Style", "width: 100px;height:30px;")
            button.AccessKey = "N"
            Return button
        End Function

        ''' <summary>
        ''' Save button styled like the other footer buttons.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As Button
            Dim button As New Button()
            btSave = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btSave"
            button.CssClass = "NewButton"
            button.Text = " Save [Alt+S] "
            button.ToolTip = "Save"
            CType(button, IAttributeAccessor).SetAttribute("Style", "min-width: 100px;height:30px;")
            Return button
        End Function

        ''' <summary>
        ''' The field and ID say cancel, but the text and tooltip show Delete, with AccessKey L to
        ''' match the Alt+L label.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnEntryCancel() As Button
            Dim button As New Button()
            btnEntryCancel = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btnEntryCancel"
            button.CssClass = "NewButton"
            button.Text = "Delete [Alt+L]"
            button.ToolTip = "Delete"
            CType(button, IAttributeAccessor).SetAttribute("Style", "min-width: 100px;height:30px;")
            button.AccessKey = "L"
            Return button
        End Function

        ''' <summary>
        ''' AccessKey P matches the label's Alt+P.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnPrint() As Button
            Dim button As New Button()
            btnPrint = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btnPrint"
            button.CssClass = "NewButton"
            button.Text = " Print [Alt+P] "
            button.ToolTip = "Print"
            CType(button, IAttributeAccessor).SetAttribute("Style", "min-width: 100px;height:30px;")
            button.AccessKey = "P"
            Return button
        End Function

        ''' <summary>
        ''' AccessKey O matches the label's Alt+O.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnClose() As Button
            Dim button As New Button()
            btnClose = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btnClose"
            button.CssClass = "NewButton"
            button.Text = "Close [Alt+O]"
            button.ToolTip = "Close"
            CType(button, IAttributeAccessor).SetAttribute("Style", "min-width: 100px;height:30px;")
            button.AccessKey = "O"
            Return button
        End Function

        ''' <summary>
        ''' Footer toolbar pinned to the window bottom. Its bottom of -4px pushes it slightly past
        ''' the edge, and TemplateControl is set because the div is built inside the UpdatePanel
        ''' template.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivFooterTools() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            divFooterTools = div
            div.TemplateControl = Me
            div.ID = "divFooterTools"
            CType(div, IAttributeAccessor).SetAttribute("class", "LGBorder")
            CType(div, IAttributeAccessor).SetAttribute("style", "position: fixed; bottom: -4px;background-color:rgb(240,240,240); width: 100%; padding: 10px; text-align: right;box-sizing: border-box;")
            Dim changedField, supplierWiseField, netAmountField As HtmlInputHidden
            Dim claimHistoryButton, addNewButton, saveButton, entryCancelButton, printButton, closeButton As Button
            ' Children go in this order: three hidden fields, then the buttons. With text-align
            ' right the buttons line up at the right edge, except the history button, which floats
            ' left.
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            changedField = __BuildControlhdnChanged()
            parser.AddParsedSubObject(changedField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         "))
            supplierWiseField = __BuildControlhidSuplierWiseParam()
            parser.AddParsedSubObject(supplierWiseField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            netAmountField = __BuildControlhdnNetAmount()
            parser.AddParsedSubObject(netAmountField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            claimHistoryButton = __BuildControlbtnClaimHistory()
            parser.AddParsedSubObject(claimHistoryButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            addNewButton = __BuildControlbtnAddNew()
            parser.AddParsedSubObject(addNewButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            saveButton = __BuildControlbtSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            entryCancelButton = __BuildControlbtnEntryCancel()
            parser.AddParsedSubObject(entryCancelButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            printButton = __BuildControlbtnPrint()
            parser.AddParsedSubObject(printButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            closeButton = __BuildControlbtnClose()
            parser.AddParsedSubObject(closeButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return div
        End Function

        ''' <summary>
        ''' Content template builder for UpdatePanel1. Everything added here is re-rendered when the
        ''' panel handles an asynchronous postback.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal ctrl As Control)
            Dim qtyDecimalField As HtmlInputHidden
            Dim noContentDiv, summaryDiv, viewDiv, footerDiv As HtmlGenericControl
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            qtyDecimalField = __BuildControlhdnQtyDecimal()
            parser.AddParsedSubObject(qtyDecimalField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            noContentDiv = __BuildControlDivNoContent()
            parser.AddParsedSubObject(noContentDiv)
            ' divmainContent is plain markup with no server control behind it, so server code
            ' cannot toggle it. It wraps the summary div, DivView and the footer, and the literal
            ' at the end closes it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div id=""divmainContent"" style=""margin-top: 33px; margin-left: 0px; border:none;"">" & vbCrLf & "                    "))
            summaryDiv = __BuildControlSummaryDiv()
            parser.AddParsedSubObject(summaryDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            ' DivView follows the summary div, so when both are visible the history panel renders
            ' below it.
            viewDiv = __BuildControlDivView()
            parser.AddParsedSubObject(viewDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            footerDiv = __BuildControldivFooterTools()
            parser.AddParsedSubObject(footerDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                "))
        End Sub

        ''' <summary>
        ''' Creates UpdatePanel1. Its content comes from __BuildControl__control11 through a
        ''' compiled template when the panel instantiates its content.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel1 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
            panel.ID = "UpdatePanel1"
            Return panel
        End Function

        ''' <summary>
        ''' Reason box for the cancel dialog. MaxLength 50 renders a maxlength attribute, so the
        ''' browser stops typing at 50 characters.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtCancelReason() As HtmlInputText
            Dim textBox As New HtmlInputText()
            txtCancelReason = textBox
            CType(textBox, IAttributeAccessor).SetAttribute("type", "text")
            CType(textBox, IAttributeAccessor).SetAttribute("style", "width: 100%")
            textBox.ID = "txtCancelReason"
            CType(textBox, IAttributeAccessor).SetAttribute("class", "Mandatory")
            textBox.MaxLength = 50
            Return textBox
        End Function

        ''' <summary>
        ''' OK button of the cancel dialog. As a server Button it submits the form, and
        ''' txtCancelReason's text is sent with it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnOkCancel() As Button
            Dim button As New Button()
            btnOkCancel = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btnOkCancel"
            button.CssClass = "NewButton"
            button.Text = "OK"
            button.ToolTip = "OK"
            CType(button, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 47px; margin-top: 2px;")
            Return button
        End Function

        ''' <summary>
        ''' Cancel-reason dialog: a two-row table holding the reason box and the OK button.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivCancelReason() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            divCancelReason = div
            div.ID = "divCancelReason"
            ' It starts hidden with display:none, so its markup is rendered and client script can show it.
            CType(div, IAttributeAccessor).SetAttribute("style", "display: none;")
            Dim reasonBox As HtmlInputText
            Dim okButton As Button
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <table>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td>Enter Reason :" & vbCrLf & "                        </td>" & vbCrLf & "                        <td>" & vbCrLf & "                            "))
            reasonBox = __BuildControltxtCancelReason()
            parser.AddParsedSubObject(reasonBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td></td>" & vbCrLf & "                        <td>" & vbCrLf & "                            "))
            okButton = __BuildControlbtnOkCancel()
            parser.AddParsedSubObject(okButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "            "))
            Return div
        End Function

        ''' <summary>
        ''' An iframe made from HtmlGenericControl, hidden by display:none, with no src set here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlItemWiseSearch() As HtmlGenericControl
            Dim frame As New HtmlGenericControl("iframe")
            ItemWiseSearch = frame
            frame.ID = "ItemWiseSearch"
            CType(frame, IAttributeAccessor).SetAttribute("width", "100%")
            CType(frame, IAttributeAccessor).SetAttribute("height", "100%")
            CType(frame, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return frame
        End Function

        ''' <summary>
        ''' Builds the page form. The ScriptManager comes first, then the load message,
        ''' UpdatePanel1, the popups and the iframe.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            form1 = form
            form.ID = "form1"
            Dim scriptManager As ScriptManager
            Dim loadMessage As UpdateProgress
            Dim updatePanel As UpdatePanel
            Dim cancelReasonDiv, itemSearchFrame As HtmlGenericControl
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            ' The ScriptManager is added before UpdatePanel1 because ASP.NET AJAX requires it to
            ' appear before any control that needs it.
            scriptManager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div>" & vbCrLf & "          "))
            loadMessage = __BuildControldivLoadMessage()
            parser.AddParsedSubObject(loadMessage)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(54967, 293, True))
            updatePanel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(updatePanel)
            ' divConfirmPop and divSupplierList are plain hidden markup, not server controls, so
            ' only client script can show or fill them.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""divConfirmPop"" style=""display: none;"">" & vbCrLf & "                <b>Selected Supplier is Different From Item Supplier,<br />" & vbCrLf & "                    Are you sure to Continue?</b>" & vbCrLf & "            </div>" & vbCrLf & "            "))
            ' The cancel-reason dialog and the iframe sit outside UpdatePanel1, so the panel's
            ' asynchronous postbacks do not re-render them.
            cancelReasonDiv = __BuildControldivCancelReason()
            parser.AddParsedSubObject(cancelReasonDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""divSupplierList"" style=""display: none;"">" & vbCrLf & "            </div>" & vbCrLf & "            "))
            itemSearchFrame = __BuildControlItemWiseSearch()
            parser.AddParsedSubObject(itemSearchFrame)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    "))
            Return form
        End Function
    End Class
End Namespace
