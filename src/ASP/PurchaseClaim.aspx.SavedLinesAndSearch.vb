' Builds part of the purchase claim page's control tree: the summary area holding the saved claim
' lines, the search filter inputs and buttons, and the per-row templates of the claim repeaters.
' Each builder creates a control, stores it in the page field of the same name so page code can
' reach it, sets its ID and attributes, and appends children through
' IParserAccessor.AddParsedSubObject in the order they render. Repeater templates are
' CompiledTemplateBuilder delegates that run once per header, item or footer. DataBinding handlers
' read columns from the current RepeaterItem's DataItem, so rows only get their values when the
' repeater is data-bound. Number formatting depends on the page's ADecimal and InveDecimal
' settings.
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Math

Namespace ASP
Partial Public Class pharmacystore_purchaseclaim_aspx
    Inherits Global.PharmacyStore_PurchaseClaim

    ''' <summary>
    ''' DataBinding handler that fills the nine bound slots (0 to 8) of a claim row literal in the
    ''' rptPurchaseClaimn item template. The repeater item comes from the literal's
    ''' BindingContainer, and its DataItem is indexed by column name. The slot order must match the
    ''' literal's bound slots, or values land in the wrong cells.
    ''' </summary>
    Public Sub __DataBind__control115(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The batch number goes through without a null check. Convert.ToString on a DBNull value
        ' gives an empty string.
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("ITC_BATCHNO"), System.Globalization.CultureInfo.CurrentCulture))
        ' A null expiry date shows as an empty cell. Other values are passed to
        ' GenFunction.GetDateString with the "dd/MM/yyyy" pattern.
        target.SetDataBoundString(1, System.Convert.ToString(If(Not IsDBNull(Container.DataItem("ITD_EXPDATE")), (New GenFunction()).GetDateString(CDate(Container.DataItem("ITD_EXPDATE")), "dd/MM/yyyy"), ""), System.Globalization.CultureInfo.CurrentCulture))
        ' A null quantity is shown as 0. The last TriState.False turns off digit grouping, so
        ' 1234.5 with ADecimal = 2 renders as "1234.50", not "1,234.50".
        target.SetDataBoundString(2, System.Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("PDN_QTY")), 0, Container.DataItem("PDN_QTY"))), ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        ' Purchase type maps "N" to "No" and "P" to "Pack". Any other value, such as "B" or "X",
        ' falls through to "Box". IIf evaluates both branches, so both comparisons always run.
        target.SetDataBoundString(3, System.Convert.ToString(IIf(Container.DataItem("ITC_PURTYPE") = "N", "No", IIf(Container.DataItem("ITC_PURTYPE") = "P", "Pack", "Box")), System.Globalization.CultureInfo.CurrentCulture))
        ' The rate uses InveDecimal rather than ADecimal, so its precision is set apart from the
        ' quantity, tax and amount columns. For example, 12.5 with InveDecimal = 3 renders as
        ' "12.500".
        target.SetDataBoundString(4, System.Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("PDN_RATE")), 0, Container.DataItem("PDN_RATE"))), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        ' Tax percentage, tax amount and line amount share the same null-to-zero and ADecimal
        ' formatting rule as quantity.
        target.SetDataBoundString(5, System.Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("PDN_TAXPER")), 0, Container.DataItem("PDN_TAXPER"))), ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(6, System.Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("PDN_TAXAMT")), 0, Container.DataItem("PDN_TAXAMT"))), ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(7, System.Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("PDN_AMOUNT")), 0, Container.DataItem("PDN_AMOUNT"))), ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        ' Return type maps "E" to "Expiry", "D" to "Damage" and "R" to "Rejected". Any other code
        ' shows "Others". The nested If stops at the first match.
        target.SetDataBoundString(8, System.Convert.ToString(If(Container.DataItem("PRC_RETTYPE") = "E", "Expiry", If(Container.DataItem("PRC_RETTYPE") = "D", "Damage", If(Container.DataItem("PRC_RETTYPE") = "R", "Rejected", "Others"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds each rptPurchaseClaimn item in render order: an opening bound literal, four hidden
    ''' inputs separated by whitespace literals, then the closing bound literal. AddParsedSubObject
    ''' appends in call order, so moving a call moves that control in the row markup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control109(ByVal __ctrl As System.Web.UI.Control)
        Dim firstLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control110()
        Dim hidden1, hidden2, hidden3, hidden4 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim lastLiteral As System.Web.UI.DataBoundLiteralControl
        ' The template container is handled through IParserAccessor, the same way the standalone
        ' builders below add their children.
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(firstLiteral)
        hidden1 = Me.__BuildControl__control111()
        parser.AddParsedSubObject(hidden1)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        hidden2 = Me.__BuildControl__control112()
        parser.AddParsedSubObject(hidden2)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        hidden3 = Me.__BuildControl__control113()
        parser.AddParsedSubObject(hidden3)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        hidden4 = Me.__BuildControl__control114()
        parser.AddParsedSubObject(hidden4)
        lastLiteral = Me.__BuildControl__control115()
        parser.AddParsedSubObject(lastLiteral)
    End Sub

    ''' <summary>
    ''' Footer template for rptPurchaseClaimn. It only writes the closing &lt;/table&gt; tag, so the
    ''' table it closes has to be opened before the item rows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control116(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </table>" & vbCrLf & "                                "))
    End Sub

    ''' <summary>
    ''' Creates rptPurchaseClaimn with header, item and footer templates taken from the builders in
    ''' this class. It stays in the Me.rptPurchaseClaimn field so page code can bind it and show it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlrptPurchaseClaimn() As System.Web.UI.WebControls.Repeater
        Dim ctrl As New System.Web.UI.WebControls.Repeater()
        Me.rptPurchaseClaimn = ctrl
        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control108))
        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control109))
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control116))
        ctrl.ID = "rptPurchaseClaimn"
        ' Starts hidden. Nothing from this repeater renders, including its footer's closing tag,
        ' until code sets Visible to True.
        ctrl.Visible = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates div_medIssueList, a scrolling box that holds the mode, purchase serial and edit-mode
    ''' hidden fields followed by both claim repeaters. Both repeaters live in one container, and
    ''' rptPurchaseClaimn renders after rptPurchaseClaim.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldiv_medIssueList() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.div_medIssueList = ctrl
        ctrl.ID = "div_medIssueList"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "bedshift_popup_lft LGBorder")
        ' overflow:auto lets long claim lists scroll inside the div. The negative top margin pulls
        ' it up against the content above.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100%;padding:3px; margin-top: -9px; overflow: auto;box-sizing: border-box;")
        Dim modeHidden, purSlnoHidden, editModeHidden As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim claimRepeater, claimRepeaterN As System.Web.UI.WebControls.Repeater
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        modeHidden = Me.__BuildControlhdnMode()
        parser.AddParsedSubObject(modeHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        purSlnoHidden = Me.__BuildControlhdnPurslno()
        parser.AddParsedSubObject(purSlnoHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        editModeHidden = Me.__BuildControlhdneditmode()
        parser.AddParsedSubObject(editModeHidden)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        claimRepeater = Me.__BuildControlrptPurchaseClaim()
        parser.AddParsedSubObject(claimRepeater)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        claimRepeaterN = Me.__BuildControlrptPurchaseClaimn()
        parser.AddParsedSubObject(claimRepeaterN)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates SummaryDiv from, in order, the indent data div, the function key div, a resource
    ''' literal, and div_medIssueList.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlSummaryDiv() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.SummaryDiv = ctrl
        ' TemplateControl is set to the page so controls under this div resolve against it.
        ctrl.TemplateControl = Me
        ctrl.ID = "SummaryDiv"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "SummaryDivStyle")
        Dim indentDataDiv, functionKeysDiv, medIssueListDiv As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                         "))
        indentDataDiv = Me.__BuildControlIndentDataDiv()
        parser.AddParsedSubObject(indentDataDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                      " & vbCrLf & "                        "))
        functionKeysDiv = Me.__BuildControlDivFunctionKeys()
        parser.AddParsedSubObject(functionKeysDiv)
        ' Static markup between the function keys and the claim list is read from the page's
        ' string resource by offset and length, so that markup does not appear in this code.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(51764, 490, True))
        medIssueListDiv = Me.__BuildControldiv_medIssueList()
        parser.AddParsedSubObject(medIssueListDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden field for the mode type. An HtmlInputHidden posts its value with the form, and the
    ''' value is restored on postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnModeType() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdnModeType = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnModeType"
        Return ctrl
    End Function

    ''' <summary>
    ''' Bold label "From Date" for the date filter. Span2 to Span4 follow the same pattern for "To
    ''' Date", "Doc#" and "Supplier".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlSpan1() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlGenericControl("span")
        Me.Span1 = ctrl
        ctrl.ID = "Span1"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: default; font-weight:bold;")
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("From Date"))
        Return ctrl
    End Function

    ''' <summary>
    ''' From-date box for the search filter. A click opens a client-side calendar instead of relying
    ''' on typing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtFromDate() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtFromDate = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ' The 'txtFromDate' string passed to NewCalFromDate must stay the same as the ID set below
        ' if either one is renamed. 'ddmmyyyy' is the format handed to the calendar script.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onclick", "javascript: NewCalFromDate('txtFromDate', 'ddmmyyyy')")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 75px;")
        ctrl.ID = "txtFromDate"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlSpan2() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlGenericControl("span")
        Me.Span2 = ctrl
        ctrl.ID = "Span2"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: default; font-weight:bold;")
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("To Date"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtToDate() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtToDate = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ' Same calendar setup for the to-date box. The literal 'txtToDate' has to stay in step
        ' with ctrl.ID.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onclick", "javascript: NewCalToDate('txtToDate', 'ddmmyyyy')")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 75px;")
        ctrl.ID = "txtToDate"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlSpan3() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlGenericControl("span")
        Me.Span3 = ctrl
        ctrl.ID = "Span3"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: default; font-weight:bold;")
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Doc#"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Free-text document number filter with no client script attached.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtDocNoSearch() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtDocNoSearch = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtDocNoSearch"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100px;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlSpan4() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlGenericControl("span")
        Me.Span4 = ctrl
        ctrl.ID = "Span4"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: default; font-weight:bold;")
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Supplier"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Visible supplier box for the history search. It is paired with hidSupplier_history, whose
    ''' value posts back separately.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtSupplier_history() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtSupplier_history = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSupplier_history"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 72%;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden supplier value. The width style has no visible effect on a hidden input.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidSupplier_history() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidSupplier_history = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 40%;")
        ctrl.ID = "hidSupplier_history"
        Return ctrl
    End Function

    ''' <summary>
    ''' type="button" means a click does not submit the form on its own. The control renders its own
    ''' __doPostBack onclick, since the page handles its ServerClick.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnSearch() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btnSearch = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "Search [Alt+R]"
        ' The accesskey "r" matches the "[Alt+R]" in the button text, so change both together.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "r")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.ID = "btnSearch"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "min-width: 100px; padding:5px; margin-top:3px;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Also type="button", posted back by its own __doPostBack onclick.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnClear() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btnClear = ctrl
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "Clear [Alt+C]"
        ' The accesskey "c" pairs with the "[Alt+C]" label.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "c")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.ID = "btnClear"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "min-width: 100px; padding:5px; margin-top:3px;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Template body made of one resource-based literal, with no server controls inside.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control117(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(52254, 2005, True))
    End Sub

    ''' <summary>
    ''' Per-item hidden input with ID "slnohidden". Every repeater item reuses this ID, but each
    ''' RepeaterItem is a naming container, so the rendered client IDs stay unique. Its value is set
    ''' only when the item is data-bound.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control119() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden()
        ' TemplateControl points to the page, so the DataBinding handler added below is called on
        ' this page instance.
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "slnohidden"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control119
        Return ctrl
    End Function

    ''' <summary>
    ''' Writes a 1-based serial number into the row's hidden input. It comes from the item's
    ''' position in the bound data, not from any data column.
    ''' </summary>
    Public Sub __DataBinding__control119(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex starts at 0, so the first row gets "1" and the fifth row gets "5". Rebinding
        ' in a different order renumbers the rows.
        target.Value = System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Row literal with 8 fixed strings and 7 bound values. It renders fixed 0, value 0, fixed 1,
    ''' and so on, ending with fixed 7. Fixed strings 1 to 7 each close a cell and open the next.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control120() As System.Web.UI.DataBoundLiteralControl
        ' The constructor arguments are 8 fixed strings and 7 bound slots. The handler wired below
        ' must fill bound indexes 0 to 6.
        Dim ctrl As New System.Web.UI.DataBoundLiteralControl(8, 7)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                            ")
        ' The cell widths opened by fixed strings 1 to 7 are 11, 12, 29, 9, 15, 14 and 7 percent,
        ' which adds up to 97%. Changing one width shifts how the others share the row.
        ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 11%; text-align:right; padding-right: 6px;"">" & vbCrLf & "                                            ")
        ctrl.SetStaticString(2, "                                            " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 12%; text-align: left;"">" & vbCrLf & "                                            ")
        ctrl.SetStaticString(3, "                                        " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 29%; text-align: left;"">" & vbCrLf & "                                            ")
        ctrl.SetStaticString(4, "                                      " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 9%; text-align: left;"">" & vbCrLf & "                                            ")
        ctrl.SetStaticString(5, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 15%; text-align: right;"">" & vbCrLf & "                                            ")
        ctrl.SetStaticString(6, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 14%; text-align: right;"">" & vbCrLf & "                                            ")
        ' The last fixed string opens a centered 7% cell and leaves it open, so the controls added
        ' after this literal in the item template render inside that cell.
        ctrl.SetStaticString(7, vbCrLf & vbCrLf & "                                            " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""width: 7%; text-align: center;"">" & vbCrLf & "                                            " & vbCrLf & vbCrLf & "                                            ")
        ' Bound values come from __DataBind__control120 when the repeater item is data-bound.
        ' Until then, only the fixed strings render.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control120
        Return ctrl
    End Function

End Class

End Namespace
