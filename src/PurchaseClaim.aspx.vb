Imports System.IO
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Globalization
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Data
Imports System.Web.Services

''' <summary>
''' Records purchase claims against suppliers for the store counter held in session. A new claim is
''' built line by line in an editable repeater and saved through PharmacyStoreBLL. It then reopens
''' read-only, where it can be cancelled with a reason or found again from a date-ranged history
''' list. Between postbacks the claim lines exist only in the hidden fields of rptPurchaseClaim's
''' items: each AddRow, EditRow or DeleteRow command rebuilds a DataTable from those fields, changes
''' it and rebinds, and the footer row is the only place a line's values are entered. Hidden fields
''' such as hdnPurslno (key of a loaded claim), hdnMode (edit in progress) and each line's
''' SAVED/REMOVED flags carry state across requests. Page_Load runs before every handler and resets
''' button visibility, which LoadRepeater and the button handlers then override within the same
''' request.
''' </summary>
Public Class PharmacyStore_PurchaseClaim
    Inherits System.Web.UI.Page

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress
    ''' <summary>
    ''' Receives PSN_GRNQTYDECIMAL from the store parameters on the first request only, so client
    ''' script can read it.
    ''' </summary>
    Protected WithEvents hdnQtyDecimal As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents DivNoContent As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtDocNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtClaimDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents cmbType As Global.System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents txtSupplier As Global.System.Web.UI.HtmlControls.HtmlInputText
    ''' <summary>
    ''' Supplier code chosen for a new claim; btSave_Click needs it non-empty whenever hdnPurslno is
    ''' empty.
    ''' </summary>
    Protected WithEvents hidSupplier As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtDescription As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtTotal As Global.System.Web.UI.HtmlControls.HtmlInputText
    ''' <summary>
    ''' Takes a copy of txtTotal when a line is put into the footer for editing.
    ''' </summary>
    Protected WithEvents hidtotal As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents IndentDataDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivSupplierList As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivItemWiseSearch As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivFunctionKeys As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' Set to "E" by EditRow. AddRow reads it to tell an in-place edit from a new line and clears
    ''' it once the edit is applied.
    ''' </summary>
    Protected WithEvents hdnMode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Key of the claim shown read-only; empty while a new claim is being entered. btSave_Click
    ''' saves only when it is empty, and btnOkCancel_Click cancels the claim it names.
    ''' </summary>
    Protected WithEvents hdnPurslno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Set to "E" by EditRow and cleared whenever DeleteRow copies a line back into the grid.
    ''' </summary>
    Protected WithEvents hdneditmode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Editable grid for a new claim. Its footer holds the entry inputs, and each item carries a
    ''' line's values in hidden fields that ItemCommand and btSave_Click read back.
    ''' </summary>
    Protected WithEvents rptPurchaseClaim As Global.System.Web.UI.WebControls.Repeater
    ''' <summary>
    ''' Read-only grid that LoadRepeater binds to the stored details of a saved claim;
    ''' btnAddNew_Click hides it again.
    ''' </summary>
    Protected WithEvents rptPurchaseClaimn As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents div_medIssueList As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents SummaryDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnModeType As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents Span1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtFromDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents Span2 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtToDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents Span3 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtDocNoSearch As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents Span4 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtSupplier_history As Global.System.Web.UI.HtmlControls.HtmlInputText
    ''' <summary>
    ''' Supplier code used as the history filter, applied only while txtSupplier_history has text.
    ''' </summary>
    Protected WithEvents hidSupplier_history As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnSearch As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnClear As Global.System.Web.UI.HtmlControls.HtmlInputButton
    ''' <summary>
    ''' History list. Each item's command argument is a claim key that RptView_ItemCommand passes to
    ''' LoadRepeater.
    ''' </summary>
    Protected WithEvents RptView As Global.System.Web.UI.WebControls.Repeater
    ''' <summary>
    ''' Claim number of the loaded claim, written back into txtDocNo when a cancel is attempted
    ''' without a reason.
    ''' </summary>
    Protected WithEvents hidpc_no As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents BtnCancel As Global.System.Web.UI.WebControls.Button
    Protected WithEvents DivViewBtons As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivView As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' Cleared after a save attempt and on close; btnClose_Click also sets it to '0' through client
    ''' script.
    ''' </summary>
    Protected WithEvents hdnChanged As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Set to "Y" or "N" from the purchase order parameters on the first request.
    ''' </summary>
    Protected WithEvents hidSuplierWiseParam As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnNetAmount As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnClaimHistory As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnAddNew As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnEntryCancel As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnPrint As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnClose As Global.System.Web.UI.WebControls.Button
    Protected WithEvents divFooterTools As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents txtCancelReason As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents btnOkCancel As Global.System.Web.UI.WebControls.Button
    Protected WithEvents divCancelReason As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents ItemWiseSearch As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Helper used for session checks, date formatting and parsing, client script and logging. A
    ''' new one is created for each page instance, so nothing in it is shared between requests.
    ''' </summary>
    Dim _GenFun As New GenFunction
    ''' <summary>
    ''' Decimal places read on every request. ADecimal formats the recomputed total in DeleteRow;
    ''' InveDecimal and QtyDecimal are filled but not read in this class.
    ''' </summary>
    Public InveDecimal, ADecimal, QtyDecimal As Integer
    ''' <summary>
    ''' Runs on every request before any event handler. The button visibility set here is the
    ''' default for entry mode, and LoadRepeater, btnEntryCancel_Click and the other handlers
    ''' override it later in the same request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hidden on every request; no handler in this class shows it again.
        DivSupplierList.Visible = False
        ' Called before any Session value is read below.
        _GenFun.CheckSession()

        ' Takes row 0 without checking the row count, so the hospital settings query must return
        ' at least one row.
        Dim dtInvSettings As DataTable = New PharmacyStoreBLL().GetInventorySettingsForHospital()
        InveDecimal = dtInvSettings.Rows(0)("HON_INVENTORYDECIMAL")
        ADecimal = dtInvSettings.Rows(0)("HON_DECIMAL")

        ' Store parameters are fetched on every request for QtyDecimal, and again below on the
        ' first request for the hidden field.
        Dim dtStoreParam = New PharmacyStoreBLL().GetStoreParams(Session("StoreCounter"))
        QtyDecimal = dtStoreParam.Rows(0)("PSN_GRNQTYDECIMAL")

        ' Entry-mode defaults: Save shown, Print and Cancel hidden until a saved claim is loaded.
        btSave.Visible = True
        btnPrint.Visible = False
        btnEntryCancel.Visible = False

        ' The steps below run only on the first GET. On postbacks the controls keep their posted
        ' and view-state values.
        If (Not IsPostBack) Then
            ' The next claim number is only displayed here. btSave_Click sends whatever txtDocNo
            ' holds as PurDocNo.
            Dim pc_no As String = New PharmacyStoreBLL().GetPurchaseClaimNumber(Session("StoreCounter").ToString())

            txtDocNo.Value = pc_no
            ' The claim date is always today, in the same dd/MM/yyyy form that GetDateString
            ' produces elsewhere in the page.
            txtClaimDate.Value = _GenFun.GetDateString(DateTime.Now.Date, "dd/MM/yyyy")

            ' Binding an empty table makes the Repeater render its header and footer with no
            ' items, so the footer entry controls that AddRow looks up exist from the first
            ' request.
            rptPurchaseClaim.DataSource = New DataTable
            rptPurchaseClaim.DataBind()

            Dim dtstoreparams As DataTable = New PharmacyStoreBLL().GetStoreParams(Session("StoreCounter"))

            ' The quantity-decimal value is copied only when the store parameters table has a row.
            If Not (IsNothing(dtstoreparams)) And dtstoreparams.Rows.Count > 0 Then
                hdnQtyDecimal.Value = dtstoreparams.Rows(0).Item("PSN_GRNQTYDECIMAL")
            End If

            Dim dtPuchaseParameters As DataTable = New DataTable
            ' Parameters are looked up by store counter and HoCode, both taken from session.
            dtPuchaseParameters = New PharmacyStoreBLL().GetPurchaseOrderParameters(Session("StoreCounter"), Session("HoCode"))
            If (dtPuchaseParameters.Rows.Count > 0) Then
                ' A PSC_SUPP_ITEM value of "Y" or "S" maps to "Y", and any other value maps to
                ' "N". When the query returns no rows the hidden field keeps its markup value.
                If (dtPuchaseParameters.Rows(0).Item("PSC_SUPP_ITEM") = "Y") Or (dtPuchaseParameters.Rows(0).Item("PSC_SUPP_ITEM") = "S") Then
                    hidSuplierWiseParam.Value = "Y"
                Else
                    hidSuplierWiseParam.Value = "N"

                End If
            End If

        End If

        ' The setPageHeight script is passed on every request, after any handler's own scripts
        ' have been queued during the event stage.
        _GenFun.RunScript(Me, "setPageHeight();", True)
    End Sub


    ''' <summary>
    ''' Switches the page to a read-only view of the saved claim with key PurSlno. It hides the
    ''' editable grid, binds the stored details and fills the header from the claim master.
    ''' btSave_Click calls it after a successful save, and RptView_ItemCommand calls it when a claim
    ''' is picked from history.
    ''' </summary>
    Private Sub LoadRepeater(ByVal PurSlno As String)
        ' The key is stored first so that the queries below and later postbacks (cancel, the save
        ' check) all see the loaded claim.
        hdnPurslno.Value = PurSlno

        divFooterTools.Visible = True
        rptPurchaseClaim.Visible = False
        btSave.Visible = False
        ' Print and Cancel are turned on here. The else branch below turns them off again when the
        ' claim has no detail rows.
        btnPrint.Visible = True
        btnEntryCancel.Visible = True
        rptPurchaseClaimn.Visible = True

        Try
            Dim dtDetails As DataTable = New PharmacyStoreBLL().GetPurchaseClaimDetails(hdnPurslno.Value)

            ' The header is filled only when detail rows exist. A claim with no detail rows shows
            ' the no-content panel instead and leaves the header fields as they were.
            If Not (IsNothing(dtDetails)) And dtDetails.Rows.Count > 0 Then
                rptPurchaseClaimn.DataSource = dtDetails
                rptPurchaseClaimn.DataBind()

                ' The master row supplies the supplier name, description, cash/credit type, total,
                ' claim number and date.
                Dim dtPurchaseClaim As DataTable = New PharmacyStoreBLL().GetPurchaseClaimMaster(hdnPurslno.Value)
                If (dtPurchaseClaim.Rows.Count > 0) Then
                    txtSupplier.Value = dtPurchaseClaim.Rows(0).Item("SUC_NAME")
                    ' A DBNull description becomes an empty string, because assigning DBNull to
                    ' Value would fail.
                    If (Not IsDBNull(dtPurchaseClaim.Rows(0).Item("PCC_DESC"))) Then
                        txtDescription.Value = dtPurchaseClaim.Rows(0).Item("PCC_DESC")
                    Else
                        txtDescription.Value = ""
                    End If

                    ' cmbType is set from PCC_CACR, the same field that btSave_Click sends as
                    ' CreditOrCash.
                    cmbType.Value = dtPurchaseClaim.Rows(0).Item("PCC_CACR")

                    txtTotal.Value = dtPurchaseClaim.Rows(0).Item("PCN_AMOUNT")
                    txtDocNo.Value = dtPurchaseClaim.Rows(0).Item("PC_NO")
                    ' Kept in hidpc_no as well, so btnOkCancel_Click can restore the displayed
                    ' number after a failed cancel attempt.
                    hidpc_no.Value = dtPurchaseClaim.Rows(0).Item("PC_NO")
                    txtClaimDate.Value = New GenFunction().GetDateString(dtPurchaseClaim.Rows(0).Item("PCD_DATE"), "dd/MM/yyyy")

                    DivView.Visible = False
                    SummaryDiv.Visible = True
                    ' The header inputs are disabled so a loaded claim cannot be changed. Save is
                    ' already hidden above, and btSave_Click only saves when hdnPurslno is empty.
                    txtSupplier.Disabled = True
                    txtDescription.Disabled = True
                    cmbType.Disabled = True
                    txtTotal.Disabled = True
                    DivSupplierList.Visible = False
                    DivItemWiseSearch.Visible = False
                    DivNoContent.Visible = False
                End If
            Else
                ' With no detail rows there is nothing to print or cancel, so those buttons are
                ' hidden again and only the no-content panel shows.
                DivNoContent.Visible = True
                DivViewBtons.Visible = False
                divFooterTools.Visible = True
                DivView.Visible = False
                SummaryDiv.Visible = False
                btnPrint.Visible = False
                btnEntryCancel.Visible = False
            End If
        Catch ex As Exception
            ' Errors are logged with the method name and request URL. The user gets no message,
            ' only the page-height script.
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _GenFun.RunScript(Me, "setPageHeight();", True)

        End Try


    End Sub

    ''' <summary>
    ''' Handles the four commands from the editable grid. The grid has no server-side store, so each
    ''' command starts from an empty DataTable with the columns below. Where a command needs the
    ''' current lines, it copies them back out of each item's hidden fields, changes the table and
    ''' rebinds. Any exception ends in the shared Catch at the bottom, which only logs it.
    ''' </summary>
    Protected Sub rptPurchaseClaim_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles rptPurchaseClaim.ItemCommand

        Try
            Dim dtDetails As DataTable
            Dim drDetails As DataRow

            ' DataColumnCollection.Add with only a name creates String columns. Every value here
            ' is therefore text, Select filters compare strings, and the DeleteRow totals depend
            ' on implicit numeric conversion.
            dtDetails = New DataTable
            dtDetails.Columns.Add("IT_CODE")
            dtDetails.Columns.Add("ITC_DESC")
            dtDetails.Columns.Add("ITC_BATCH")
            dtDetails.Columns.Add("ITD_EXPDT")
            dtDetails.Columns.Add("ITN_QTY")
            dtDetails.Columns.Add("CLAIMTYPE")
            dtDetails.Columns.Add("ITC_UNIT")
            dtDetails.Columns.Add("ITN_RATE")
            dtDetails.Columns.Add("ITN_PCNSTVAL")
            dtDetails.Columns.Add("ITN_TAXPER")
            dtDetails.Columns.Add("ITN_TAXAMT")
            dtDetails.Columns.Add("ITN_TOTAMNT")
            dtDetails.Columns.Add("SU_CODE")
            dtDetails.Columns.Add("ITNBATCH_QTY")
            dtDetails.Columns.Add("ITC_DOCTYPE")
            dtDetails.Columns.Add("ITC_DOCNO")
            dtDetails.Columns.Add("ITD_DOCDATE")
            dtDetails.Columns.Add("ITC_SLNO")
            dtDetails.Columns.Add("ITN_PRATE")
            dtDetails.Columns.Add("ITN_PURTYPE")
            dtDetails.Columns.Add("ITN_MRPTYPE")
            dtDetails.Columns.Add("ITN_MRPRATE")
            dtDetails.Columns.Add("ITN_STRIP")
            dtDetails.Columns.Add("ITN_PACK")
            dtDetails.Columns.Add("MCC_BATCHRQD")
            dtDetails.Columns.Add("MCC_STOCKABLE")
            dtDetails.Columns.Add("PDN_BARCODE")
            dtDetails.Columns.Add("ITN_ORIGINALMRP")
            dtDetails.Columns.Add("TX_CODE")
            dtDetails.Columns.Add("ITN_QOH")
            ' SAVED and REMOVED are line flags. SAVED is "1" for a line already stored, and
            ' REMOVED is "1" for a stored line the user deleted, which stays in the grid but
            ' hidden.
            dtDetails.Columns.Add("SAVED")
            dtDetails.Columns.Add("REMOVED")
            dtDetails.Columns.Add("TXN_SALPER")
            ' ItemSlno identifies a line within the grid. EditRow and DeleteRow compare their
            ' CommandArgument with it, and AddRow uses the footer's copy of it to find the line
            ' being edited.
            dtDetails.Columns.Add("ItemSlno")


            Dim rw As Integer
            Select Case e.CommandName
                Case "AddRow"

                    Dim ctrl As Web.UI.Control
                    ' The last control of the repeater is the footer item. FindControl called on
                    ' its first child resolves IDs within the footer's naming container.
                    ctrl = rptPurchaseClaim.Controls(rptPurchaseClaim.Controls.Count - 1).Controls(0)

                    ' The checks run in this order: item, batch, quantity, rate. The first failure
                    ' shows a warning, focuses the input and exits before any rebind, so the grid
                    ' is left as posted.
                    If CType(ctrl.FindControl("hidFooterItemCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value.Trim().Length = 0 Then
                        _GenFun.RunScript(Me, "ShowError('Warning','Item Name Cannot be Empty');", True)
                        _GenFun.RunScript(Me, "setPageHeight();", True)
                        CType(ctrl.FindControl("txtFooterItemDesc"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    End If

                    If CType(ctrl.FindControl("hidFooterBatchCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value.Trim().Length = 0 Then
                        _GenFun.RunScript(Me, "ShowError('Warning','Batch Name Cannot be Empty');", True)
                        _GenFun.RunScript(Me, "setPageHeight();", True)
                        CType(ctrl.FindControl("txtFooterBatchName"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub

                    End If
                    If CType(ctrl.FindControl("txtFooterQty"), System.Web.UI.HtmlControls.HtmlInputText).Value.Trim().Length = 0 Then
                        _GenFun.RunScript(Me, "ShowError('Warning','Quantity Cannot be Empty');", True)
                        _GenFun.RunScript(Me, "setPageHeight();", True)
                        CType(ctrl.FindControl("txtFooterQty"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    ElseIf (CDbl(CType(ctrl.FindControl("txtFooterQty"), System.Web.UI.HtmlControls.HtmlInputText).Value.Trim()) = 0) Then
                        _GenFun.RunScript(Me, "ShowError('Warning','Quantity Must be greater than 0');", False)
                        _GenFun.RunScript(Me, "setPageHeight();", True)
                        CType(ctrl.FindControl("txtFooterQty"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    End If

                    If CType(ctrl.FindControl("txtFooterRate"), System.Web.UI.HtmlControls.HtmlInputText).Value.Trim().Length = 0 Then
                        _GenFun.RunScript(Me, "ShowError('Warning','Rate Cannot be Empty');", False)
                        _GenFun.RunScript(Me, "setPageHeight();", True)
                        CType(ctrl.FindControl("txtFooterRate"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    End If


                    ctrl = Nothing

                    Dim objRepeater As Repeater
                    ' Every current item is copied, including lines hidden as removed, so their
                    ' SAVED and REMOVED flags survive the rebind at the end of this command.
                    For rw = 0 To rptPurchaseClaim.Items.Count - 1
                        objRepeater = rptPurchaseClaim
                        drDetails = dtDetails.NewRow
                        drDetails("IT_CODE") = CType(objRepeater.Items(rw).FindControl("hiditemitcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITC_DESC") = CType(objRepeater.Items(rw).FindControl("hiditemitcdesc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITC_BATCH") = CType(objRepeater.Items(rw).FindControl("hiditembatchno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITD_EXPDT") = CType(objRepeater.Items(rw).FindControl("hiditemexpdt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITN_QTY") = CType(objRepeater.Items(rw).FindControl("hiditemqty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("CLAIMTYPE") = CType(objRepeater.Items(rw).FindControl("hdnType"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITC_UNIT") = CType(objRepeater.Items(rw).FindControl("hiditemunit"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITN_RATE") = CType(objRepeater.Items(rw).FindControl("hiditemrate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITN_PCNSTVAL") = CType(objRepeater.Items(rw).FindControl("hidpcnstval"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITN_TAXPER") = CType(objRepeater.Items(rw).FindControl("hiditemtaxper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITN_TAXAMT") = CType(objRepeater.Items(rw).FindControl("hiditemtaxamt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITN_TOTAMNT") = CType(objRepeater.Items(rw).FindControl("hiditemtotamt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("SU_CODE") = CType(objRepeater.Items(rw).FindControl("hiditemsucode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITNBATCH_QTY") = CType(objRepeater.Items(rw).FindControl("hiditembatchqty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITC_DOCTYPE") = CType(objRepeater.Items(rw).FindControl("hiditemdoctype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITC_DOCNO") = CType(objRepeater.Items(rw).FindControl("hiditemdocno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITD_DOCDATE") = CType(objRepeater.Items(rw).FindControl("hiditemdocdt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITC_SLNO") = CType(objRepeater.Items(rw).FindControl("hiditemitcslno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITN_PRATE") = CType(objRepeater.Items(rw).FindControl("hiditemprate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITN_PURTYPE") = CType(objRepeater.Items(rw).FindControl("hiditempurtype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITN_MRPTYPE") = CType(objRepeater.Items(rw).FindControl("hiditemmrptype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITN_MRPRATE") = CType(objRepeater.Items(rw).FindControl("hiditemmrprate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITN_STRIP") = CType(objRepeater.Items(rw).FindControl("hiditemitnstrip"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITN_PACK") = CType(objRepeater.Items(rw).FindControl("hiditemitnbox"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                        drDetails("MCC_BATCHRQD") = CType(objRepeater.Items(rw).FindControl("hiditembatchrqd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("MCC_STOCKABLE") = CType(objRepeater.Items(rw).FindControl("hiditemstockable"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("PDN_BARCODE") = CType(objRepeater.Items(rw).FindControl("hiditembarcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITN_ORIGINALMRP") = CType(objRepeater.Items(rw).FindControl("hiditemorigmrp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("TX_CODE") = CType(objRepeater.Items(rw).FindControl("hiditemtxcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ITN_QOH") = CType(objRepeater.Items(rw).FindControl("hiditemPQoh"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                        drDetails("SAVED") = CType(objRepeater.Items(rw).FindControl("hidSaved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("REMOVED") = CType(objRepeater.Items(rw).FindControl("hidRemoved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("TXN_SALPER") = CType(objRepeater.Items(rw).FindControl("hidTxnsalper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drDetails("ItemSlno") = CType(objRepeater.Items(rw).FindControl("hidItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        objRepeater = Nothing
                        dtDetails.Rows.Add(drDetails)
                    Next

                    Dim FooterCtrl As Web.UI.Control
                    FooterCtrl = rptPurchaseClaim.Controls(rptPurchaseClaim.Controls.Count - 1).Controls(0)
                    ' When the footer's ItemSlno matches a copied line and an edit is pending,
                    ' that existing DataRow is reused and overwritten below. It keeps its position
                    ' and its SAVED, REMOVED and ItemSlno values, and clearing hdnMode makes the
                    ' next AddRow a new line.
                    If Not CInt(dtDetails.Select("ItemSlno='" & CType(FooterCtrl.FindControl("hidfootitemslno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "'").Count) = 0 And hdnMode.Value = "E" Then
                        hdnMode.Value = ""
                        drDetails = dtDetails.Select("ItemSlno='" & CType(FooterCtrl.FindControl("hidfootitemslno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "'").FirstOrDefault()
                    Else
                        Dim DtResult As Integer
                        ' A new line is refused if a line with the same document type, document
                        ' number, ITC_SLNO and item code is already present, whether that line is
                        ' visible or removed.
                        DtResult = dtDetails.Select("ITC_DOCTYPE='" & CType(FooterCtrl.FindControl("hidfooterdoctype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "' AND [ITC_DOCNO]='" & CType(FooterCtrl.FindControl("hidfooterdocno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "' AND [ITC_SLNO]='" & _
                                                   CType(FooterCtrl.FindControl("hidfooteritcslno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "' AND [IT_CODE]='" & CType(FooterCtrl.FindControl("hidFooterItemCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "' ").Count
                        If (DtResult = 0) Then
                            ' A new line starts with SAVED and REMOVED both "0", so DeleteRow will
                            ' drop it outright rather than flag it.
                            drDetails = dtDetails.NewRow
                            drDetails("SAVED") = 0
                            drDetails("REMOVED") = 0
                        Else
                            _GenFun.RunScript(Me, "ShowError('Warning','Batch Already added');", False)
                            _GenFun.RunScript(Me, "setPageHeight();", True)
                            CType(FooterCtrl.FindControl("txtFooterBatchName"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                            Exit Sub
                        End If

                    End If
                    drDetails("IT_CODE") = CType(FooterCtrl.FindControl("hidFooterItemCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    ' The description comes from the visible footer text box. The batch comes from
                    ' the hidden batch code, not from the visible batch name.
                    drDetails("ITC_DESC") = CType(FooterCtrl.FindControl("txtFooterItemDesc"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    drDetails("ITC_BATCH") = CType(FooterCtrl.FindControl("hidFooterBatchCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("ITD_EXPDT") = CType(FooterCtrl.FindControl("hidFooterExpDate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("ITN_QTY") = CType(FooterCtrl.FindControl("txtFooterQty"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    drDetails("CLAIMTYPE") = CType(FooterCtrl.FindControl("cmbFooterType"), System.Web.UI.WebControls.DropDownList).SelectedValue
                    drDetails("ITC_UNIT") = CType(FooterCtrl.FindControl("cmbFooterUnit"), System.Web.UI.WebControls.DropDownList).SelectedValue
                    drDetails("ITN_RATE") = CType(FooterCtrl.FindControl("txtFooterRate"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    drDetails("ITN_PCNSTVAL") = CType(FooterCtrl.FindControl("hidfooterpcnstval"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("ITN_TAXPER") = CType(FooterCtrl.FindControl("txtFooterTaxPer"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    drDetails("ITN_TAXAMT") = CType(FooterCtrl.FindControl("txtFooterTaxAmt"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    drDetails("ITN_TOTAMNT") = CType(FooterCtrl.FindControl("txtFooterAmt"), System.Web.UI.HtmlControls.HtmlInputText).Value
                    drDetails("SU_CODE") = CType(FooterCtrl.FindControl("hidfootersucode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("ITNBATCH_QTY") = CType(FooterCtrl.FindControl("hidfooterbatchqty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("ITC_DOCTYPE") = CType(FooterCtrl.FindControl("hidfooterdoctype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("ITC_DOCNO") = CType(FooterCtrl.FindControl("hidfooterdocno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("ITD_DOCDATE") = CType(FooterCtrl.FindControl("hidfooterdocdt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("ITC_SLNO") = CType(FooterCtrl.FindControl("hidfooteritcslno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("ITN_PRATE") = CType(FooterCtrl.FindControl("hidfooterprate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("ITN_PURTYPE") = CType(FooterCtrl.FindControl("hidfooterpurtype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("ITN_MRPTYPE") = CType(FooterCtrl.FindControl("hidfootermrptype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("ITN_MRPRATE") = CType(FooterCtrl.FindControl("hidfootermrprate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("ITN_STRIP") = CType(FooterCtrl.FindControl("hidfooteritnstrip"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("ITN_PACK") = CType(FooterCtrl.FindControl("hidfooteritnbox"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("MCC_BATCHRQD") = CType(FooterCtrl.FindControl("hidfooterbatchrqd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("MCC_STOCKABLE") = CType(FooterCtrl.FindControl("hidfooterstockable"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("PDN_BARCODE") = CType(FooterCtrl.FindControl("hidfooterbarcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("ITN_ORIGINALMRP") = CType(FooterCtrl.FindControl("hidfooterorigmrp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("TX_CODE") = CType(FooterCtrl.FindControl("hidfootertxcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("ITN_QOH") = CType(FooterCtrl.FindControl("hidfooterPQoh"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    drDetails("TXN_SALPER") = CType(FooterCtrl.FindControl("hidfootsalper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                    Dim DtRslt As Integer
                    ' The same key count is taken again after the footer values are written. A
                    ' new, still detached row matches nothing, because the check above passed, so
                    ' it is added. An edited row is already in the table and matches itself, so it
                    ' is not added a second time.
                    DtRslt = dtDetails.Select("ITC_DOCTYPE='" & CType(FooterCtrl.FindControl("hidfooterdoctype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "' AND [ITC_DOCNO]='" & CType(FooterCtrl.FindControl("hidfooterdocno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "' AND [ITC_SLNO]='" & CType(FooterCtrl.FindControl("hidfooteritcslno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "' AND [IT_CODE]='" & CType(FooterCtrl.FindControl("hidFooterItemCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value & "' ").Count

                    If DtRslt = 0 Then
                        dtDetails.Rows.Add(drDetails)
                    End If

                    FooterCtrl = Nothing
                    ' The divDictionaryHide script is passed once the new or edited line is
                    ' accepted.
                    _GenFun.RunScript(Me, "divDictionaryHide()", True)

                    dtDetails.AcceptChanges()
                    ' Rebinding recreates every item and a fresh footer from the templates, which
                    ' leaves the footer inputs at their template values for the next entry.
                    rptPurchaseClaim.DataSource = dtDetails
                    rptPurchaseClaim.DataBind()
                    ' The footer is looked up again after DataBind because the earlier reference
                    ' points to the footer that has just been replaced.
                    CType(rptPurchaseClaim.Controls(rptPurchaseClaim.Controls.Count - 1).Controls(0).FindControl("txtFooterItemDesc"), System.Web.UI.HtmlControls.HtmlInputText).Focus()

                ' Loads the chosen line into the footer inputs and leaves the grid unbound, so the
                ' line stays listed unchanged until AddRow overwrites it through the hdnMode "E"
                ' path.
                Case "EditRow"

                    hdnMode.Value = "E"
                    hdneditmode.Value = "E"
                    hidtotal.Value = txtTotal.Value
                    Dim objRepeater As Repeater
                    objRepeater = rptPurchaseClaim
                    ' The table is emptied and not filled again; this command works only on the
                    ' footer controls.
                    dtDetails.Clear()

                    For rw = 0 To rptPurchaseClaim.Items.Count - 1
                        ' Every item is scanned. If several items carried the same ItemSlno, each
                        ' match would overwrite the footer and the last one would remain.
                        If e.CommandArgument = CType(objRepeater.Items(rw).FindControl("hidItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value Then
                            Dim FooterCtrl As Web.UI.Control = rptPurchaseClaim.Controls(rptPurchaseClaim.Controls.Count - 1).Controls(0)
                            CType(FooterCtrl.FindControl("hidFooterItemCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemitcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("txtFooterItemDesc"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemitcdesc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' The batch number fills both the visible batch name and the hidden
                            ' batch code that AddRow validates and saves. The expiry date is
                            ' copied into both fields in the same way below.
                            CType(FooterCtrl.FindControl("txtFooterBatchName"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditembatchno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidFooterBatchCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditembatchno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("txtFooterExpDate"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemexpdt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidFooterExpDate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemexpdt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("txtFooterQty"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemqty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' DropDownList throws when SelectedValue is set to a value that is not
                            ' among its items, which would end the command in the Catch below.
                            CType(FooterCtrl.FindControl("cmbFooterType"), System.Web.UI.WebControls.DropDownList).SelectedValue = CType(rptPurchaseClaim.Items(rw).FindControl("hdnType"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("cmbFooterUnit"), System.Web.UI.WebControls.DropDownList).SelectedValue = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemunit"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("txtFooterRate"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemrate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfooterpcnstval"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hidpcnstval"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("txtFooterTaxPer"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemtaxper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("txtFooterTaxAmt"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemtaxamt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("txtFooterAmt"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemtotamt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfootersucode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemsucode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfooterbatchqty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditembatchqty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                            CType(FooterCtrl.FindControl("hidfooterdoctype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemdoctype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfooterdocno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemdocno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfooterdocdt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemdocdt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfooteritcslno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemitcslno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfooterprate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemprate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfooterpurtype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditempurtype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfootermrptype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemmrptype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfootermrprate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemmrprate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfooteritnstrip"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemitnstrip"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfooteritnbox"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemitnbox"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfooterbatchrqd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditembatchrqd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfooterstockable"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemstockable"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfooterbarcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditembarcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfooterorigmrp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemorigmrp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfootertxcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemtxcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfooterPQoh"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hiditemPQoh"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' hidfootitemslno carries the line's ItemSlno so that AddRow can find
                            ' the same DataRow and edit it in place.
                            CType(FooterCtrl.FindControl("hidfootitemslno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hidItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            CType(FooterCtrl.FindControl("hidfootsalper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPurchaseClaim.Items(rw).FindControl("hidTxnsalper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                            CType(FooterCtrl.FindControl("txtFooterItemDesc"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                            FooterCtrl = Nothing
                        End If

                    Next
                    objRepeater = Nothing

                ' Rebuilds the grid without the target line. A target with hidSaved "1" is kept
                ' but flagged REMOVED, so btSave_Click can report it as removed and ItemDataBound
                ' hides it. A target not yet saved is simply left out.
                Case "DeleteRow"

                    Dim objRepeater As Web.UI.WebControls.Repeater
                    objRepeater = rptPurchaseClaim
                    dtDetails.Clear()

                    For rw = 0 To rptPurchaseClaim.Items.Count - 1
                        ' Or evaluates both sides, so every item's hidDaved value has to convert
                        ' to Double, not only the target's.
                        If e.CommandArgument <> CType(objRepeater.Items(rw).FindControl("hidItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value Or CType(CType(objRepeater.Items(rw).FindControl("hidSaved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value, Double) = 1 Then

                            drDetails = dtDetails.NewRow
                            drDetails("IT_CODE") = CType(objRepeater.Items(rw).FindControl("hiditemitcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITC_DESC") = CType(objRepeater.Items(rw).FindControl("hiditemitcdesc"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITC_BATCH") = CType(objRepeater.Items(rw).FindControl("hiditembatchno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITD_EXPDT") = CType(objRepeater.Items(rw).FindControl("hiditemexpdt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITN_QTY") = CType(objRepeater.Items(rw).FindControl("hiditemqty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("CLAIMTYPE") = CType(objRepeater.Items(rw).FindControl("hdnType"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITC_UNIT") = CType(objRepeater.Items(rw).FindControl("hiditemunit"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITN_RATE") = CType(objRepeater.Items(rw).FindControl("hiditemrate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITN_PCNSTVAL") = CType(objRepeater.Items(rw).FindControl("hidpcnstval"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITN_TAXPER") = CType(objRepeater.Items(rw).FindControl("hiditemtaxper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITN_TAXAMT") = CType(objRepeater.Items(rw).FindControl("hiditemtaxamt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITN_TOTAMNT") = CType(objRepeater.Items(rw).FindControl("hiditemtotamt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("SU_CODE") = CType(objRepeater.Items(rw).FindControl("hiditemsucode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITNBATCH_QTY") = CType(objRepeater.Items(rw).FindControl("hiditembatchqty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITC_DOCTYPE") = CType(objRepeater.Items(rw).FindControl("hiditemdoctype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITC_DOCNO") = CType(objRepeater.Items(rw).FindControl("hiditemdocno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITD_DOCDATE") = CType(objRepeater.Items(rw).FindControl("hiditemdocdt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITC_SLNO") = CType(objRepeater.Items(rw).FindControl("hiditemitcslno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITN_PRATE") = CType(objRepeater.Items(rw).FindControl("hiditemprate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITN_PURTYPE") = CType(objRepeater.Items(rw).FindControl("hiditempurtype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITN_MRPTYPE") = CType(objRepeater.Items(rw).FindControl("hiditemmrptype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITN_MRPRATE") = CType(objRepeater.Items(rw).FindControl("hiditemmrprate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITN_STRIP") = CType(objRepeater.Items(rw).FindControl("hiditemitnstrip"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITN_PACK") = CType(objRepeater.Items(rw).FindControl("hiditemitnbox"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("MCC_BATCHRQD") = CType(objRepeater.Items(rw).FindControl("hiditembatchrqd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("MCC_STOCKABLE") = CType(objRepeater.Items(rw).FindControl("hiditemstockable"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("PDN_BARCODE") = CType(objRepeater.Items(rw).FindControl("hiditembarcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITN_ORIGINALMRP") = CType(objRepeater.Items(rw).FindControl("hiditemorigmrp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("TX_CODE") = CType(objRepeater.Items(rw).FindControl("hiditemtxcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("ITN_QOH") = CType(objRepeater.Items(rw).FindControl("hiditemPQoh"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("SAVED") = CType(objRepeater.Items(rw).FindControl("hidSaved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' Only the target line, and only when it was already saved, gets
                            ' REMOVED set to 1 here.
                            If e.CommandArgument = CType(objRepeater.Items(rw).FindControl("hidItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value And CType(CType(objRepeater.Items(rw).FindControl("hidSaved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value, Double) = 1 Then
                                drDetails("REMOVED") = 1
                            Else
                                ' Other lines keep their previous REMOVED value, so earlier
                                ' deletions stay in effect after this rebind.
                                drDetails("REMOVED") = CType(objRepeater.Items(rw).FindControl("hidRemoved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            End If

                            drDetails("ItemSlno") = CType(objRepeater.Items(rw).FindControl("hidItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drDetails("TXN_SALPER") = CType(objRepeater.Items(rw).FindControl("hidTxnsalper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            hdneditmode.Value = ""
                            dtDetails.Rows.Add(drDetails)
                        End If
                    Next

                    dtDetails.AcceptChanges()

                    rptPurchaseClaim.DataSource = dtDetails
                    rptPurchaseClaim.DataBind()
                    ' Recomputes the claim total from the lines still in force: the sum of
                    ' quantity times rate, plus the sum of tax amounts. ITN_TOTAMNT is not used.
                    Dim Total As Double
                    Dim Disc As Double
                    Dim Tax As Double
                    Dim NetAmount As Double
                    Total = 0
                    Disc = 0
                    Tax = 0
                    NetAmount = 0

                    Dim drw As DataRow
                    ' Example: lines of 10 × 5.5 with tax 2.75 and 4 × 20 with tax 4 give a Total
                    ' of 135 and Tax of 6.75, so NetAmount is 141.75.
                    For Each drw In dtDetails.Select("[REMOVED]<>1")
                        Total = Total + CDbl(drw("ITN_QTY") * drw("ITN_RATE"))
                        Tax = Tax + CDbl(drw("ITN_TAXAMT"))
                    Next
                    NetAmount = Total + Tax

                    ' FormatNumber rounds to ADecimal places with digit grouping off. With
                    ' ADecimal = 2, 1234.5 is shown as "1234.50", with no thousands separator.
                    txtTotal.Value = FormatNumber(NetAmount, ADecimal, TriState.UseDefault, TriState.UseDefault, TriState.False)


                    objRepeater = Nothing

                ' Empties every footer input and hidden field and resets both drop-downs to their
                ' first entry. hdnMode and the grid items are left untouched.
                Case "ClearTxt"

                    _GenFun.RunScript(Me, "divDictionaryHide()", True)
                    Dim ctrl As Web.UI.Control
                    ctrl = rptPurchaseClaim.Controls(rptPurchaseClaim.Controls.Count - 1).Controls(0)
                    CType(ctrl.FindControl("hidFooterItemCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("txtFooterItemDesc"), System.Web.UI.HtmlControls.HtmlInputText).Value = String.Empty
                    CType(ctrl.FindControl("txtFooterBatchName"), System.Web.UI.HtmlControls.HtmlInputText).Value = String.Empty
                    CType(ctrl.FindControl("hidFooterBatchCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("txtFooterExpDate"), System.Web.UI.HtmlControls.HtmlInputText).Value = String.Empty
                    CType(ctrl.FindControl("hidFooterExpDate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("txtFooterQty"), System.Web.UI.HtmlControls.HtmlInputText).Value = String.Empty
                    CType(ctrl.FindControl("cmbFooterType"), System.Web.UI.WebControls.DropDownList).SelectedIndex = 0
                    CType(ctrl.FindControl("cmbFooterUnit"), System.Web.UI.WebControls.DropDownList).SelectedIndex = 0
                    CType(ctrl.FindControl("txtFooterRate"), System.Web.UI.HtmlControls.HtmlInputText).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterpcnstval"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("txtFooterTaxPer"), System.Web.UI.HtmlControls.HtmlInputText).Value = String.Empty
                    CType(ctrl.FindControl("txtFooterTaxAmt"), System.Web.UI.HtmlControls.HtmlInputText).Value = String.Empty
                    CType(ctrl.FindControl("txtFooterAmt"), System.Web.UI.HtmlControls.HtmlInputText).Value = String.Empty

                    CType(ctrl.FindControl("hidfootersucode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterbatchqty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty

                    CType(ctrl.FindControl("hidfooterdoctype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterdocno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterdocdt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooteritcslno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterprate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterpurtype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfootermrptype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfootermrprate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooteritnstrip"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooteritnbox"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterbatchrqd"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterstockable"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterbarcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterorigmrp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfootertxcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterPQoh"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfootitemslno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfootsalper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = String.Empty
                    ctrl = Nothing

            End Select

        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _GenFun.RunScript(Me, "setPageHeight();", True)

        End Try
    End Sub


    ''' <summary>
    ''' Hides each data item whose hidRemoved value is 1. Header and footer are skipped. The item
    ''' stays in rptPurchaseClaim.Items, so the loops in ItemCommand and btSave_Click still read it.
    ''' </summary>
    Protected Sub rptPurchaseClaim_ItemDataBound(sender As Object, e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptPurchaseClaim.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CType(CType(e.Item.FindControl("hidRemoved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value, Double) = 1 Then
                e.Item.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a PurchaseClaimDTO from the header fields, with one detail DTO per grid item, removed
    ''' lines included and flagged. It sends the claim to SavePurchaseClaim only while no saved
    ''' claim is loaded (hdnPurslno empty). On success it reloads the page as the read-only claim.
    ''' </summary>
    Protected Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click

        Try

            ' A supplier is required only for a new claim. With a claim loaded, execution passes
            ' on to the else branch, which builds the DTO but saves nothing.
            If (hdnPurslno.Value.Trim().Length = 0 And hidSupplier.Value.Trim().Length = 0) Then
                _GenFun.RunScript(Me, "ShowError('Warning','Please Select a Supplier');", False)
                _GenFun.RunScript(Me, "setPageHeight();", True)
                txtSupplier.Focus()
                Exit Sub
            Else
                Dim objDTO As New PurchaseClaimDTO
                With objDTO
                    .SupplierCode = hidSupplier.Value
                    .CreditOrCash = cmbType.Value
                    .PurClaimDesc = txtDescription.Value
                    ' Val reads the leading number and ignores the rest: Val("1234.50") gives
                    ' 1234.5, Val("") gives 0 and Val("12abc") gives 12. The numeric detail fields
                    ' below follow the same rule.
                    .PurClaimTotalAmnt = Val(txtTotal.Value)
                    ' Store, user and HoCode come from session rather than from the form.
                    .StoreCode = Session("StoreCounter")
                    .UserCode = Session("UserCode")
                    .HoCode = Session("HoCode")
                    .PurDocNo = txtDocNo.Value

                    Dim iChkCount As Integer
                    Dim lstClaimDetails As New List(Of PurchaseClaimDetailDTO)

                    Dim rw As Integer
                    ' Every item is sent, including lines hidden as removed, so the store layer
                    ' receives deletions of saved lines through the Removed flag.
                    For rw = 0 To rptPurchaseClaim.Items.Count - 1
                        Dim objRepeater As Repeater
                        Dim objPurchaseDetailsDTO As New PurchaseClaimDetailDTO
                        objRepeater = rptPurchaseClaim
                        With objPurchaseDetailsDTO
                            .ItemCode = CType(objRepeater.Items(rw).FindControl("hiditemitcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            .BatchNo = CType(objRepeater.Items(rw).FindControl("hiditembatchno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            .Qty = Val(CType(objRepeater.Items(rw).FindControl("hiditemqty"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            .PurClaimRetType = CType(objRepeater.Items(rw).FindControl("hdnType"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            .Rate = Val(CType(objRepeater.Items(rw).FindControl("hiditemrate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            .PCNSTVAL = Val(CType(objRepeater.Items(rw).FindControl("hidpcnstval"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            .TaxPercent = Val(CType(objRepeater.Items(rw).FindControl("hiditemtaxper"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            .TaxAmount = Val(CType(objRepeater.Items(rw).FindControl("hiditemtaxamt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            .Amount = Val(CType(objRepeater.Items(rw).FindControl("hiditemtotamt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            .DetSupplierCode = CType(objRepeater.Items(rw).FindControl("hiditemsucode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            .DocType = CType(objRepeater.Items(rw).FindControl("hiditemdoctype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            .DocNo = CType(objRepeater.Items(rw).FindControl("hiditemdocno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' ItemSlno in the DTO is filled from hiditemitcslno (the ITC_SLNO
                            ' column), not from the grid's own hidItemSlno.
                            .ItemSlno = CType(objRepeater.Items(rw).FindControl("hiditemitcslno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' PurchaseType is filled from the line's unit value.
                            .PurchaseType = CType(objRepeater.Items(rw).FindControl("hiditemunit"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            .MrpType = CType(objRepeater.Items(rw).FindControl("hiditemmrptype"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            .Mrp = Val(CType(objRepeater.Items(rw).FindControl("hiditemmrprate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            .PurchaseRate = Val(CType(objRepeater.Items(rw).FindControl("hiditemprate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            .Strip = Val(CType(objRepeater.Items(rw).FindControl("hiditemitnstrip"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            .Pack = Val(CType(objRepeater.Items(rw).FindControl("hiditemitnbox"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            .TaxCode = CType(objRepeater.Items(rw).FindControl("hiditemtxcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            .OriginalMrp = Val(CType(objRepeater.Items(rw).FindControl("hiditemorigmrp"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            .BarCode = CType(objRepeater.Items(rw).FindControl("hiditembarcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            .Qoh = Val(CType(objRepeater.Items(rw).FindControl("hiditemPQoh"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)
                            ' Saved and Removed become True only when the hidden field's value
                            ' compares equal to 1.
                            .Saved = CType(objRepeater.Items(rw).FindControl("hidSaved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = 1
                            .Removed = CType(objRepeater.Items(rw).FindControl("hidRemoved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = 1

                            ' ConvertToDate's success result is ignored here, whereas
                            ' FillSearchRepeater acts on it.
                            _GenFun.ConvertToDate(CType(objRepeater.Items(rw).FindControl("hiditemexpdt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value, .ExpDate, "dd/MM/yyyy")
                            _GenFun.ConvertToDate(CType(objRepeater.Items(rw).FindControl("hiditemdocdt"), System.Web.UI.HtmlControls.HtmlInputHidden).Value, .DocDate, "dd/MM/yyyy")

                            lstClaimDetails.Add(objPurchaseDetailsDTO)

                        End With
                        objRepeater = Nothing
                    Next


                    ' Counts the lines not flagged as removed. Unsaved lines that were deleted are
                    ' already absent from the grid, so deleting every line of a new claim gives 0
                    ' here and the save stops with "No Item Found".
                    iChkCount = lstClaimDetails.FindAll(Function(Item) Item.Removed = False).Count

                    If iChkCount = 0 And hdnPurslno.Value.Trim().Length = 0 Then
                        _GenFun.RunScript(Me, "ShowError('Warning','No Item Found');", False)
                        _GenFun.RunScript(Me, "setPageHeight();", True)
                        Exit Sub
                    End If

                    .PurchaseClaimDetail = lstClaimDetails
                End With

                ' SavePurchaseClaim's result decides the outcome. A 10-character string is treated
                ' as the new claim's key. Any other non-empty string is shown as a warning, an
                ' empty string as a generic error, and a non-string result as an error message.
                Dim RetVal As Object = New Object
                If hdnPurslno.Value.Trim().Length = 0 Then
                    Dim objPharmacyStoreBLL As New PharmacyStoreBLL
                    RetVal = objPharmacyStoreBLL.SavePurchaseClaim(objDTO, "S")
                    If TypeOf RetVal Is String Then
                        If Not RetVal = "" Then
                            ' A success result is trimmed and passed to LoadRepeater, which stores
                            ' it in hdnPurslno and switches the page to the read-only view of the
                            ' new claim.
                            If RetVal.ToString().Length = 10 Then
                                _GenFun.RunScript(Me, "ShowError('Info','Data Saved Successfully');", False)
                                _GenFun.RunScript(Me, "setPageHeight();", True)
                                LoadRepeater(Trim(RetVal))
                            Else
                                _GenFun.RunScript(Me, "ShowError('Warning','" & RetVal & "');", False)
                                _GenFun.RunScript(Me, "setPageHeight();", True)
                            End If
                        Else
                            _GenFun.RunScript(Me, "ShowError('Error','Error on Saving');", False)
                            _GenFun.RunScript(Me, "setPageHeight();", True)
                        End If

                    Else
                        _GenFun.RunScript(Me, "ShowError('Error','" & RetVal & "');", False)
                        _GenFun.RunScript(Me, "setPageHeight();", True)
                    End If
                End If
                ' Cleared once validation has passed, whether or not the save succeeded, and also
                ' when a claim was loaded and nothing was saved.
                hdnChanged.Value = ""
            End If
        Catch ex As Exception
            ' Exceptions are logged with the method name and request URL; the user only gets the
            ' page-height script.
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _GenFun.RunScript(Me, "setPageHeight();", True)

        End Try
    End Sub

    ''' <summary>
    ''' Shared and marked WebMethod so client script can call it as a page method without a
    ''' postback. It returns an HTML table listing the supplier name of each row
    ''' GetSupplierListofItem gives for the item code and batch. Being Shared, it cannot reach the
    ''' page's controls or its _GenFun instance.
    ''' </summary>
    <WebMethod()>
    Public Shared Function SupplierList(ByVal ItemCode As String, ByVal BatchName As String) As String
        Try
            Dim Data As String = ""

            Dim dt As DataTable = New PharmacyStoreBLL().GetSupplierListofItem(ItemCode, BatchName)

            ' The table always has the "Party" header row. Below it come one row per supplier, or
            ' a single "No Data Found" row when the query returns nothing.
            Data = "<table style='width:100%;' cellpadding='2' cellspacing='1' >"
            Data += "<thead><tr style='background-color:#CCC'><th>Party</th></tr></thead>"
            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    ' Supplier names are concatenated into the markup exactly as they come from
                    ' the query.
                    Data = Data + "<tr style='background-color:#E1E7EA'><td>" & dr("SUC_NAME") & "</td></tr>"
                Next
            Else
                Data += "<tr style='background-color:#E1E7EA'><td>No Data Found</td></tr>"
            End If
            Data += "</table>"

            Return Data
        Catch ex As Exception
            ' A local GenFunction is created because the instance field is not reachable from a
            ' Shared method.
            Dim _GenFun As New GenFunction
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            ' The exception is rethrown after logging, so the client call receives a failure
            ' instead of a table.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Only opens the cancel-reason panel; nothing changes in the data until btnOkCancel_Click.
    ''' Page_Load has already hidden Print and Cancel on this postback, so they are turned back on
    ''' here.
    ''' </summary>
    Protected Sub btnEntryCancel_Click(sender As Object, e As EventArgs) Handles btnEntryCancel.Click

        divCancelReason.Visible = True
        ' The SetCancelClaim script is passed along with the reason panel being shown.
        _GenFun.RunScript(Me, "SetCancelClaim();", True)
        _GenFun.RunScript(Me, "setPageHeight();", True)
        btnPrint.Visible = True

        divCancelReason.Visible = True
        btSave.Visible = False
        btnEntryCancel.Visible = True
    End Sub



    ''' <summary>
    ''' Clears hdnChanged on the server, then passes client script that destroys the CallingPageDiv
    ''' dialog in the parent window and sets the client-side hdnChanged to '0'.
    ''' </summary>
    Protected Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        hdnChanged.Value = ""
        _GenFun.RunScript(Me, "window.parent.$('#CallingPageDiv').delay(3000).dialog('destroy');$('#hdnChanged').val('0');", True)
    End Sub

    ''' <summary>
    ''' Cancels the loaded claim (hdnPurslno) with the typed reason through CancelPurchaseClaim. A
    ''' non-empty reason is required. A Boolean True moves to the history view and refreshes it, a
    ''' Boolean False reports a deletion error, and any other result is shown as the message.
    ''' </summary>
    Protected Sub btnOkCancel_Click(sender As Object, e As EventArgs) Handles btnOkCancel.Click
        btSave.Visible = False
        Dim retVal = New Object
        If txtCancelReason.Value <> "" Then

            retVal = New PharmacyStoreBLL().CancelPurchaseClaim(hdnPurslno.Value, Session("StoreCounter"), txtCancelReason.Value)
            If TypeOf retVal Is Boolean Then
                If CBool(retVal) = True Then
                    btnEntryCancel.Visible = False
                    divCancelReason.Visible = False
                    txtCancelReason.Value = String.Empty
                    DivView.Visible = True
                    DivNoContent.Visible = False
                    SummaryDiv.Visible = False
                    ' InvariantCulture makes the "/" in the format a literal slash, whatever the
                    ' server's culture. These values must be in the dd/MM/yyyy form that
                    ' FillSearchRepeater parses.
                    txtToDate.Value = DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

                    ' The history range starts three months back. AddMonths clamps to the last
                    ' valid day, so the 31st of a month maps to the last day of a shorter target
                    ' month.
                    txtFromDate.Value = DateTime.Now.AddMonths(-3).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                    DivViewBtons.Visible = True
                    divFooterTools.Visible = False
                    ' The list is refreshed so the cancelled claim shows its new state among the
                    ' last three months' claims.
                    FillSearchRepeater()
                    _GenFun.RunScript(Me, "ShowError('Info','Data Deleted Successfully');", False)
                    ' The parent dialog is destroyed after a successful cancel, while this page
                    ' has already switched to the history view.
                    _GenFun.RunScript(Me, "window.parent.$('#CallingPageDiv').delay(3000).dialog('destroy');", True)
                    txtCancelReason.Value = ""
                Else
                    _GenFun.RunScript(Me, "ShowError('Error','Error on Deletion');", False)
                    _GenFun.RunScript(Me, "setPageHeight();", True)
                End If
            Else
                _GenFun.RunScript(Me, "ShowError('Error','" & retVal & "');", False)
                _GenFun.RunScript(Me, "setPageHeight();", True)
            End If
        Else
            ' With no reason given, the claim number and the Print and Cancel buttons are
            ' restored, because Page_Load hid the buttons on this postback.
            txtDocNo.Value = hidpc_no.Value
            btnEntryCancel.Visible = True
            btnPrint.Visible = True
            _GenFun.RunScript(Me, "ShowError('Warning','Enter cancel reason');", False)
            _GenFun.RunScript(Me, "setPageHeight();", True)

        End If

    End Sub


    ''' <summary>
    ''' Opens the history view with a default range of today and the three months before it, then
    ''' fills the list. hdnModeType is set to "T".
    ''' </summary>
    Protected Sub btnClaimHistory_Click(sender As Object, e As EventArgs) Handles btnClaimHistory.Click
        DivView.Visible = True
        hdnModeType.Value = "T"
        DivNoContent.Visible = False
        SummaryDiv.Visible = False
        txtToDate.Value = DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        txtFromDate.Value = DateTime.Now.AddMonths(-3).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        DivViewBtons.Visible = True
        divFooterTools.Visible = False
        FillSearchRepeater()

    End Sub

    Protected Sub btnSearch_ServerClick(sender As Object, e As EventArgs) Handles btnSearch.ServerClick
        FillSearchRepeater()
    End Sub

    ''' <summary>
    ''' Parses the date range, builds extra filter text from the document-number and supplier boxes,
    ''' and binds RptView with GetPurchaseClaimList for the session's store counter. An unparsable
    ''' date throws into the Catch, which logs it and shows "Failed to load List".
    ''' </summary>
    Private Sub FillSearchRepeater()

        Dim FromDate, toDate As DateTime
        Try
            Dim objPharmacyStoreBLL As New PharmacyStoreBLL()
            Dim dtDetails As New DataTable
            Dim strWhere As String = ""

            ' Both dates must be in dd/MM/yyyy form. ConvertToDate writes the parsed value into
            ' FromDate and toDate, and its False result is turned into an exception here.
            If Not _GenFun.ConvertToDate(txtFromDate.Value.Trim(), FromDate, "dd/MM/yyyy") Then
                Throw New Exception("Invalid From Date")
            End If

            If Not _GenFun.ConvertToDate(txtToDate.Value.Trim(), toDate, "dd/MM/yyyy") Then
                Throw New Exception("Invalid To Date")
            End If

            If txtDocNoSearch.Value.Trim().Length > 0 Then
                ' Each fragment begins with " AND" so that fragments can be chained. Single quotes
                ' in the typed text are doubled before it is placed inside the quoted literal.
                strWhere = strWhere & " AND  purclaimast.PC_NO like '%" & txtDocNoSearch.Value.Trim().Replace("'", "''") & "%'"
            End If


            ' The check looks at the visible supplier text but filters on the hidden code. Text
            ' typed without choosing a supplier therefore compares SU_CODE with whatever
            ' hidSupplier_history holds, possibly an empty string.
            If txtSupplier_history.Value.Trim().Length > 0 Then
                strWhere = strWhere & " AND Supplier.SU_CODE ='" & hidSupplier_history.Value.Trim().Replace("'", "''") & "' "
            End If

            dtDetails = objPharmacyStoreBLL.GetPurchaseClaimList(Session("StoreCounter"), FromDate, toDate, strWhere)

            If Not (IsNothing(dtDetails)) And dtDetails.Rows.Count > 0 Then
                RptView.DataSource = dtDetails
                RptView.DataBind()
            Else
                ' Binding Nothing clears any earlier list before the "No Data Found" warning.
                RptView.DataSource = Nothing
                RptView.DataBind()
                _GenFun.RunScript(Me, "ShowError('Warning','No Data Found ');", True)
            End If
        Catch ex As Exception
            _GenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _GenFun.RunScript(Me, "ShowError('Error','Failed to load List ');", True)
            _GenFun.RunScript(Me, "setPageHeight();", True)
        Finally
            ' The Finally block runs on success and on error alike, so SetDatatable and
            ' setPageHeight are always passed. After an error, setPageHeight is passed twice.
            _GenFun.RunScript(Me, "SetDatatable();", True)
            _GenFun.RunScript(Me, "setPageHeight();", True)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves the history view, shows the entry summary and footer again, and empties RptView. The
    ''' header fields and grid are left as they were.
    ''' </summary>
    Protected Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        SummaryDiv.Visible = True
        DivView.Visible = False
        btSave.Visible = True
        divFooterTools.Visible = True
        Dim dt As DataTable = New DataTable
        RptView.DataSource = dt
        RptView.DataBind()
    End Sub


    ''' <summary>
    ''' Any command from a history row opens that claim. The command argument is the claim key,
    ''' which LoadRepeater stores in hdnPurslno.
    ''' </summary>
    Protected Sub RptView_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptView.ItemCommand
        LoadRepeater(e.CommandArgument.ToString)

    End Sub

    ''' <summary>
    ''' Resets the page to a blank new claim. It fetches a fresh claim number, clears the supplier,
    ''' the hdnPurslno key and the header fields, rebinds an empty editable grid and re-enables the
    ''' inputs that LoadRepeater disabled. Clearing hdnPurslno is what lets btSave_Click save again.
    ''' </summary>
    Protected Sub btnAddNew_Click(sender As Object, e As EventArgs) Handles btnAddNew.Click
        btSave.Visible = True
        btnPrint.Visible = False
        btnEntryCancel.Visible = False

        Dim objPharmacyStoreBLL As New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL

        Dim pc_no As String = objPharmacyStoreBLL.GetPurchaseClaimNumber(Session("StoreCounter").ToString())
        txtDocNo.Value = pc_no
        hidSupplier.Value = String.Empty
        hdnPurslno.Value = String.Empty
        cmbType.Value = String.Empty
        txtDescription.Value = String.Empty
        txtTotal.Value = String.Empty
        txtSupplier.Value = String.Empty
        txtClaimDate.Value = _GenFun.GetDateString(DateTime.Now.Date, "dd/MM/yyyy")

        rptPurchaseClaimn.Visible = False
        rptPurchaseClaim.Visible = True

        ' An empty table is bound so only the header and a fresh footer render, as on the first
        ' request.
        rptPurchaseClaim.DataSource = New DataTable
        rptPurchaseClaim.DataBind()

        DivView.Visible = False
        SummaryDiv.Visible = True
        txtSupplier.Disabled = False
        txtDescription.Disabled = False
        cmbType.Disabled = False
        txtTotal.Disabled = False
        DivSupplierList.Visible = False
        DivItemWiseSearch.Visible = True
        DivNoContent.Visible = False
    End Sub

    ''' <summary>
    ''' Clears the document and supplier filters, restores the three-month range and reloads the
    ''' list. hidSupplier_history keeps its value, but FillSearchRepeater ignores it because the
    ''' supplier text is now empty.
    ''' </summary>
    Protected Sub btnClear_ServerClick(sender As Object, e As EventArgs) Handles btnClear.ServerClick
        txtDocNoSearch.Value = ""
        txtSupplier_history.Value = ""
        txtToDate.Value = DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        txtFromDate.Value = DateTime.Now.AddMonths(-3).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        FillSearchRepeater()
    End Sub

End Class
