Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Partial Public Class pharmacystore_purchaseclaim_aspx
        Inherits Global.PharmacyStore_PurchaseClaim
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' This flag is shared by all instances of the page class. Only a constructor that finds it
        ''' False loads the string resource and the dependency list; later instances skip that block
        ''' and reuse the shared fields.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Holds what ReadStringResource returned on the first construction. It is kept in a shared
        ''' field so that the reading is not repeated for each request.
        ''' </summary>
        Private Shared __stringResource As Object

        ''' <summary>
        ''' Holds the wrapped list of the two file paths the page depends on, built once together
        ''' with the string resource.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/PharmacyStore/PurchaseClaim.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' In VB, dependencies(1) declares an array with upper bound 1, meaning two slots,
                ' 0 and 1, for the markup file and its code file.
                Dim dependencies(1) As String
                dependencies(0) = "~/PharmacyStore/PurchaseClaim.aspx"
                dependencies(1) = "~/PharmacyStore/PurchaseClaim.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is measured in seconds, so 30,000,000 allows about 347 days
            ' (30,000,000 / 86,400). It is set on every construction, outside the one-time block.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False turns off automatic wiring of page events by method name. A handler such
        ''' as Page_Load runs only if it is attached explicitly, for example with Handles.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds the page title. The text is a plain literal inside HtmlTitle, so nothing is bound
        ''' into it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As HtmlTitle = New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Purchase Claim"))
            Return ctrl
        End Function

        ''' <summary>
        ''' The stylesheet hrefs starting with ../ resolve against the page's folder,
        ''' ~/PharmacyStore/, so moving the page to another folder breaks all six links.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/NSStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/Store.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the head element. The children are added in a fixed order, title first and then
        ''' the six links, and __Render__control2 relies on that order through the indexes
        ''' Controls(0) to Controls(6).
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim ctrl As HtmlHead = New HtmlHead("head")
            Dim title As HtmlTitle = Me.__BuildControl__control3()
            Dim link1, link2, link3, link4, link5, link6 As HtmlLink
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(title)
            link1 = Me.__BuildControl__control4()
            parser.AddParsedSubObject(link1)
            link2 = Me.__BuildControl__control5()
            parser.AddParsedSubObject(link2)
            link3 = Me.__BuildControl__control6()
            parser.AddParsedSubObject(link3)
            link4 = Me.__BuildControl__control7()
            parser.AddParsedSubObject(link4)
            link5 = Me.__BuildControl__control8()
            parser.AddParsedSubObject(link5)
            link6 = Me.__BuildControl__control9()
            parser.AddParsedSubObject(link6)
            ' Once a render delegate is set, the head renders its children only through
            ' __Render__control2. A child added above but not rendered there would not appear in
            ' the output.
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
            Return ctrl
        End Function

        ''' <summary>
        ''' Writes the head's children in pairs, with script text from the string resource placed
        ''' between them. The resource chunks are contiguous: 0+349=349, 349+283=632, 632+4159=4791,
        ''' 4791+849=5640, 5640+24670=30310 and so on, so changing one chunk's length would shift
        ''' every later offset.
        ''' </summary>
        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 0, 349, True)
            parameterContainer.Controls(3).RenderControl(__w)
            parameterContainer.Controls(4).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 349, 283, True)
            parameterContainer.Controls(5).RenderControl(__w)
            parameterContainer.Controls(6).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 632, 4159, True)
            ' Writes Session("StoreCounter") into the script through Write(Object). A missing key
            ' gives Nothing, which writes no text.
            __w.Write(Session("StoreCounter"))
            Me.WriteUTF8ResourceString(__w, 4791, 849, True)
            __w.Write(Session("StoreCounter"))
            Me.WriteUTF8ResourceString(__w, 5640, 24670, True)
            ' InveDecimal becomes the argument of toFixed for the footer price fields. With
            ' InveDecimal 3, toFixed('3') turns 12.5 into "12.500". The string argument is coerced
            ' to the number 3.
            __w.Write(InveDecimal)
            __w.Write("'));" & vbCrLf & "            }" & vbCrLf & "            if ($('#rptPurchaseClaim_hidfooterprate').val() != '') {" & vbCrLf & "                $('#rptPurchaseClaim_hidfooterprate').val(parseFloat($('#rptPurchaseClaim_hidfooterprate').val()).toFixed('")
            __w.Write(InveDecimal)
            ' The same InveDecimal formatting is applied to hidfootermrprate, and only when the
            ' field is not empty, so an empty value stays empty instead of becoming NaN.
            __w.Write("'));" & vbCrLf & "            }" & vbCrLf & "            if ($('#rptPurchaseClaim_hidfootermrprate').val() != '') {" & vbCrLf & "                $('#rptPurchaseClaim_hidfootermrprate').val(parseFloat($('#rptPurchaseClaim_hidfootermrprate').val()).toFixed('")
            __w.Write(InveDecimal)
            Me.WriteUTF8ResourceString(__w, 30310, 2268, True)
            ' ADecimal sets the places for totamt, qty and netTxAmt in the script. With ADecimal
            ' 2, a qty of 3 is written as "3.00".
            __w.Write(ADecimal)
            __w.Write("');" & vbCrLf & "                totamt = parseFloat(totamt).toFixed('")
            __w.Write(ADecimal)
            __w.Write("');" & vbCrLf & "                qty = parseFloat(qty).toFixed('")
            __w.Write(ADecimal)
            Me.WriteUTF8ResourceString(__w, 32578, 1921, True)
            __w.Write(ADecimal)
            __w.Write("');" & vbCrLf & "                netTxAmt = parseFloat(netTxAmt).toFixed('")
            __w.Write(ADecimal)
            ' The chunks keep following one another: 34499+280=34779, 34779+480=35259,
            ' 35259+508=35767. Each gap between chunks is filled by one more ADecimal value.
            Me.WriteUTF8ResourceString(__w, 34499, 280, True)
            __w.Write(ADecimal)
            Me.WriteUTF8ResourceString(__w, 34779, 480, True)
            __w.Write(ADecimal)
            Me.WriteUTF8ResourceString(__w, 35259, 508, True)
            __w.Write(ADecimal)
            ' The final chunk ends at 35767+10008=45775, which is the offset where IndentDataDiv's
            ' first resource literal begins.
            Me.WriteUTF8ResourceString(__w, 35767, 10008, True)
        End Sub

        ''' <summary>
        ''' Creates the ScriptManager and stores it in ScriptManager1. The UpdateProgress below
        ''' depends on a ScriptManager being present on the page.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the progress template: a fixed "Processing.. Please Wait..." message,
        ''' instantiated only when the UpdateProgress shows it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""divNormalMessage"">" & vbCrLf & "                        Processing.. Please Wait..." & vbCrLf & "                    </div>" & vbCrLf & "                "))
        End Sub

        ''' <summary>
        ''' No AssociatedUpdatePanelID is set, so this UpdateProgress appears for any asynchronous
        ''' postback on the page.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            Me.divLoadMessage = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            ctrl.ID = "divLoadMessage"
            Return ctrl
        End Function

        ''' <summary>
        ''' Creates hdnQtyDecimal and exposes it through a page field. Nothing here sets its value,
        ''' so it renders empty unless page code fills it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnQtyDecimal() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnQtyDecimal = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnQtyDecimal"
            Return ctrl
        End Function

        ''' <summary>
        ''' Because Visible is False, the div and its "No data Found" text are not rendered at all.
        ''' Client script cannot reveal it, and server code must set Visible to True.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDivNoContent() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivNoContent = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "DivNoContent"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
            ctrl.Visible = False
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 23px; left: 0px; text-align: center; background-color: #795656; color: white; font-size: 14px; font-weight: bolder; padding-top: 21px; margin-top: 33px; width: 91%; margin-left: 4%;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        No data Found" & vbCrLf & "                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' A disabled input is not submitted by browsers, so txtDocNo shows a value but never posts
        ''' one back.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtDocNo() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtDocNo = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDocNo"
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            Return ctrl
        End Function

        ''' <summary>
        ''' txtClaimDate is disabled too, so the claim date is display-only in the posted form.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtClaimDate() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtClaimDate = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtClaimDate"
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            Return ctrl
        End Function

        ''' <summary>
        ''' Creates the option Cash with value C.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "C"
            ctrl.Text = "Cash"
            Return ctrl
        End Function

        ''' <summary>
        ''' Creates the option Credit with value R.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "R"
            ctrl.Text = "Credit"
            Return ctrl
        End Function

        ''' <summary>
        ''' Cash is added first, so when no option is marked selected the browser shows Cash and
        ''' posts C.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmbType() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.cmbType = ctrl
            ctrl.ID = "cmbType"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            Dim cashItem As ListItem = Me.__BuildControl__control12()
            Dim creditItem As ListItem
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(cashItem)
            creditItem = Me.__BuildControl__control13()
            parser.AddParsedSubObject(creditItem)
            Return ctrl
        End Function

        ''' <summary>
        ''' txtSupplier carries the Mandatory class and selects its text on focus. The ID behind the
        ''' chosen supplier is kept separately in hidSupplier.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtSupplier() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtSupplier = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            ctrl.ID = "txtSupplier"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return ctrl
        End Function

        ''' <summary>
        ''' Creates hidSupplier, which travels with the post while txtSupplier holds the displayed
        ''' text.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidSupplier() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidSupplier = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSupplier"
            Return ctrl
        End Function

        ''' <summary>
        ''' MaxLength 40 renders as a maxlength attribute, which limits typing in the browser but
        ''' does not check posted values on the server.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtDescription() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtDescription = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            ctrl.ID = "txtDescription"
            ctrl.MaxLength = 40
            CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return ctrl
        End Function

        ''' <summary>
        ''' txtTotal is disabled and therefore not posted. hidtotal, added right after it, is the
        ''' enabled field of the pair.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtTotal() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtTotal = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtTotal"
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            Return ctrl
        End Function

        ''' <summary>
        ''' Creates hidtotal and exposes it through a page field, so server code can read a total
        ''' the browser posts.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidtotal() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidtotal = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidtotal"
            Return ctrl
        End Function

        ''' <summary>
        ''' Lays out the header form by alternating resource chunks with inputs. The chunks continue
        ''' the same sequence: 45775+290=46065, 46065+274=46339, 46339+269=46608, 46608+411=47019,
        ''' 47019+321=47340, 47340+314=47654.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlIndentDataDiv() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.IndentDataDiv = ctrl
            ctrl.ID = "IndentDataDiv"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            Dim docNoInput, claimDateInput As HtmlInputText
            Dim typeSelect As HtmlSelect
            Dim supplierInput As HtmlInputText
            Dim supplierHidden As HtmlInputHidden
            Dim descriptionInput, totalInput As HtmlInputText
            Dim totalHidden As HtmlInputHidden
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(45775, 290, True))
            docNoInput = Me.__BuildControltxtDocNo()
            parser.AddParsedSubObject(docNoInput)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(46065, 274, True))
            claimDateInput = Me.__BuildControltxtClaimDate()
            parser.AddParsedSubObject(claimDateInput)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(46339, 269, True))
            typeSelect = Me.__BuildControlcmbType()
            parser.AddParsedSubObject(typeSelect)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(46608, 411, True))
            supplierInput = Me.__BuildControltxtSupplier()
            parser.AddParsedSubObject(supplierInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            supplierHidden = Me.__BuildControlhidSupplier()
            parser.AddParsedSubObject(supplierHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47019, 321, True))
            descriptionInput = Me.__BuildControltxtDescription()
            parser.AddParsedSubObject(descriptionInput)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47340, 314, True))
            totalInput = Me.__BuildControltxtTotal()
            parser.AddParsedSubObject(totalInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                             "))
            totalHidden = Me.__BuildControlhidtotal()
            parser.AddParsedSubObject(totalHidden)
            ' This literal closes the cell, row and table that the resource chunks opened.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </table>" & vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the Supplier List button, labelled with the F6 key. Its markup is fixed text with
        ''' no handlers attached here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDivSupplierList() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivSupplierList = ctrl
            ctrl.ID = "DivSupplierList"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "FuctionButtonStyle")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <span class=""FKey"">F6</span> Supplier List" & vbCrLf & "                            "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the Item Wise Search button, labelled with the F4 key, with the same class as the
        ''' supplier button.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDivItemWiseSearch() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivItemWiseSearch = ctrl
            ctrl.ID = "DivItemWiseSearch"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "FuctionButtonStyle")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <span class=""FKey"">F4</span> Item Wise Search" & vbCrLf & "                            "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Wraps both function-key divs in DivFunctionKeys. All three are stored in page fields so
        ''' page code can reach them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDivFunctionKeys() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivFunctionKeys = ctrl
            ctrl.ID = "DivFunctionKeys"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 3px;")
            Dim supplierListDiv, itemWiseSearchDiv As HtmlGenericControl
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            supplierListDiv = Me.__BuildControlDivSupplierList()
            parser.AddParsedSubObject(supplierListDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            itemWiseSearchDiv = Me.__BuildControlDivItemWiseSearch()
            parser.AddParsedSubObject(itemWiseSearchDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Creates hdnMode. Its value is empty until client or server code sets it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnMode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnMode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMode"
            Return ctrl
        End Function

        ''' <summary>
        ''' Creates hdnPurslno as another page-level hidden field with no initial value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnPurslno() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnPurslno = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPurslno"
            Return ctrl
        End Function

        ''' <summary>
        ''' Creates hdneditmode. Its value posts back like that of any enabled hidden input.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdneditmode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdneditmode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdneditmode"
            Return ctrl
        End Function

        ''' <summary>
        ''' The header template is a single resource chunk, 2106 characters starting at 47654, which
        ''' is where IndentDataDiv's last chunk ends.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47654, 2106, True))
        End Sub

        ''' <summary>
        ''' Same layout as __BuildControl__control110: three static strings around two bound
        ''' strings, giving the row number and the description.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    <tr bgcolor=""#f0efef"" class=""ItemClass"">" & vbCrLf & "                                        <td style=""width: 1%"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 20%;"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(2, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control16
            Return ctrl
        End Function

        ''' <summary>
        ''' ItemIndex + 1 gives the 1-based row number, and ITC_DESC fills the description. DBNull
        ''' becomes an empty string.
        ''' </summary>
        Public Sub __DataBind__control16(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, System.Convert.ToString(container.DataItem("ITC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Creates the per-item hidden field hiditemitcode, bound to IT_CODE. Each repeater item
        ''' gets its own instance.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hiditemitcode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control17
            Return ctrl
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            ' The late-bound DataItem lookup requires an IT_CODE column on the bound row.
            target.Value = System.Convert.ToString(container.DataItem("IT_CODE"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Creates hiditemitcdesc, which stores ITC_DESC in a hidden field next to the description
        ''' shown in the same row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hiditemitcdesc"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control18
            Return ctrl
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            ' This is the same ITC_DESC value that __DataBind__control16 writes as visible text,
            ' so the two stay consistent for each item.
            target.Value = System.Convert.ToString(container.DataItem("ITC_DESC"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' DataBoundLiteralControl(2, 1) renders static 0, the one bound string, and then static 1.
        ''' That places the bound value in the 10% cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(1, vbCrLf & "                                            ")
            ' __DataBind__control19 has to set the one bound slot, or that cell renders empty.
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control19
            Return ctrl
        End Function

    End Class

End Namespace
