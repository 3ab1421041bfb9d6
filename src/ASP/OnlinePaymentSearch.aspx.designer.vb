Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class pp_onlinepaymentsearch_aspx
        Inherits Global.OnlinePaymentSearch

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/PP/OnlinePaymentSearch.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/PP/OnlinePaymentSearch.aspx"
                dependencies(1) = "~/PP/OnlinePaymentSearch.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlMeta
            Dim meta As New HtmlMeta()
            meta.Content = "width=device-width, initial-scale=1.0, maximum-scale=1.0, user-scalable=0"
            meta.Name = "viewport"
            Return meta
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlTitle
            Dim htmlTitle As New HtmlTitle()
            Dim parser As IParserAccessor = htmlTitle
            parser.AddParsedSubObject(New LiteralControl("Online Payment Status Search"))
            Return htmlTitle
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/jquery-DT-pagination.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim headControl As New HtmlHead("head")
            Dim meta As HtmlMeta = __BuildControl__control3()
            Dim htmlTitle As HtmlTitle
            Dim styleLink As HtmlLink, recordLink As HtmlLink, jqueryUiLink As HtmlLink, paginationLink As HtmlLink
            Dim parser As IParserAccessor = headControl
            parser.AddParsedSubObject(meta)
            htmlTitle = __BuildControl__control4()
            parser.AddParsedSubObject(htmlTitle)
            styleLink = __BuildControl__control5()
            parser.AddParsedSubObject(styleLink)
            recordLink = __BuildControl__control6()
            parser.AddParsedSubObject(recordLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 349, True))
            jqueryUiLink = __BuildControl__control7()
            parser.AddParsedSubObject(jqueryUiLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(349, 283, True))
            paginationLink = __BuildControl__control8()
            parser.AddParsedSubObject(paginationLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(632, 9892, True))
            Return headControl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As New ScriptManager()
            ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""divNormalMessage"">" & vbCrLf & "                            Processing.. Please Wait..." & vbCrLf & "                        </div>" & vbCrLf & "                    "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim progress As New UpdateProgress()
            divLoadMessage = progress
            progress.TemplateControl = Me
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            progress.ID = "divLoadMessage"
            Return progress
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtfrom() As TextBox
            Dim textBox As New TextBox()
            txtfrom = textBox
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "txtfrom"
            CType(textBox, IAttributeAccessor).SetAttribute("Style", "width: 80px;")
            textBox.TabIndex = 1
            Return textBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtto() As TextBox
            Dim textBox As New TextBox()
            txtto = textBox
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "txtto"
            CType(textBox, IAttributeAccessor).SetAttribute("Style", "width: 80px;")
            textBox.TabIndex = 2
            Return textBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtTransID() As HtmlInputText
            Dim input As New HtmlInputText()
            txtTransID = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtTransID"
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 67%;")
            Return input
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtPatientNo() As HtmlInputText
            Dim input As New HtmlInputText()
            txtPatientNo = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtPatientNo"
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 50%;")
            Return input
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As ListItem
            Dim item As New ListItem()
            item.Value = "A"
            item.Text = "All"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ListItem
            Dim item As New ListItem()
            item.Value = "F"
            item.Text = "Failed"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As ListItem
            Dim item As New ListItem()
            item.Value = "N"
            item.Text = "Payment Initiated"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As ListItem
            Dim item As New ListItem()
            item.Value = "S"
            item.Text = "Succes"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmbStatus() As HtmlSelect
            Dim selectControl As New HtmlSelect()
            cmbStatus = selectControl
            selectControl.TemplateControl = Me
            selectControl.ID = "cmbStatus"
            Dim allItem As ListItem = __BuildControl__control11()
            Dim failedItem As ListItem, initiatedItem As ListItem, successItem As ListItem
            Dim parser As IParserAccessor = selectControl
            parser.AddParsedSubObject(allItem)
            failedItem = __BuildControl__control12()
            parser.AddParsedSubObject(failedItem)
            initiatedItem = __BuildControl__control13()
            parser.AddParsedSubObject(initiatedItem)
            successItem = __BuildControl__control14()
            parser.AddParsedSubObject(successItem)
            Return selectControl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlddlPayGateway() As DropDownList
            Dim dropDown As New DropDownList()
            ddlPayGateway = dropDown
            dropDown.TemplateControl = Me
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "ddlPayGateway"
            Return dropDown
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbutsearch() As Button
            Dim button As New Button()
            butsearch = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "butsearch"
            button.AccessKey = "R"
            button.Text = "Search [Alt+R]"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnClear() As Button
            Dim button As New Button()
            btnClear = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btnClear"
            button.AccessKey = "C"
            button.Text = "Clear [Alt+C]"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlBtLoad() As Button
            Dim button As New Button()
            BtLoad = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "BtLoad"
            button.Text = "Button"
            CType(button, IAttributeAccessor).SetAttribute("Style", "display: none;")
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhiddenipno() As HiddenField
            Dim hidden As New HiddenField()
            hiddenipno = hidden
            hidden.TemplateControl = Me
            hidden.ID = "hiddenipno"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10524, 1890, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(14, 13)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                            <tr class=""Selectedrow"" data-receipt= """)
            literal.SetStaticString(1, """ data-paymode=""")
            literal.SetStaticString(2, """" & vbCrLf & "                            data-TxnID= """)
            literal.SetStaticString(3, """ data-txndate= """)
            literal.SetStaticString(4, """ data-PayTxnID=""")
            literal.SetStaticString(5, """" & vbCrLf & "                            data-TxnType= """)
            literal.SetStaticString(6, """ data-PtNo= """)
            literal.SetStaticString(7, """ data-PtName= """)
            literal.SetStaticString(8, """" & vbCrLf & "                            data-Amount= """)
            literal.SetStaticString(9, """ data-PayFrom=""")
            literal.SetStaticString(10, """ data-status=""")
            literal.SetStaticString(11, """ " & vbCrLf & "                            >" & vbCrLf & "                                <td style=""max-width: 2%;"">" & vbCrLf & "                                    ")
            literal.SetStaticString(12, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""max-width: 10%;"">" & vbCrLf & "                                  " & vbCrLf & "                                    ")
            literal.SetStaticString(13, vbCrLf & "                                   ")
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control17
            Return literal
        End Function

        Public Sub __DataBind__control17(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("OPC_PGRECEIPTNO"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("OPC_PGPAYMENTMODE"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("OPC_TRANSACTIONID"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(3, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("txndate"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(4, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("OPC_PGTXNID"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(5, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("OPC_TRANSTYPE"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(6, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("PT_NO"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(7, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("PTC_PTNAME"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(8, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("OPN_AMOUNT"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(9, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("OPC_FROM"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(10, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("OPC_PAYMENTSTATUS"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(11, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
            literal.SetDataBoundString(12, Convert.ToString(If(Not IsDBNull(container.DataItem("OPD_DATE")), New GenFunction().GetDateString(CDate(container.DataItem("OPD_DATE")), "dd/MM/yyyy hh:mm tt"), ""), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidReceiptNo"
            AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control18
            Return hidden
        End Function

        Public Sub __DataBinding__control18(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(container.DataItem("OPC_PGRECEIPTNO"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidPaymentMode"
            AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control19
            Return hidden
        End Function

        Public Sub __DataBinding__control19(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(container.DataItem("OPC_PGPAYMENTMODE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidTxnID"
            AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control20
            Return hidden
        End Function

        Public Sub __DataBinding__control20(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(container.DataItem("OPC_TRANSACTIONID"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(3, 2)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""max-width: 10%;"">" & vbCrLf & "                                   " & vbCrLf & "                              ")
            literal.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""max-width: 10%;"">" & vbCrLf & "                                     ")
            literal.SetStaticString(2, vbCrLf & "                                  " & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""max-width: 5%;"">" & vbCrLf & "                                    ")
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control21
            Return literal
        End Function

        Public Sub __DataBind__control21(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("OPC_PGTXNID"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("OPC_TRANSTYPE"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As Label
            Dim label As New Label()
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lblpatno"
            AddHandler label.DataBinding, AddressOf Me.__DataBinding__control22
            Return label
        End Function

        Public Sub __DataBinding__control22(sender As Object, e As EventArgs)
            Dim label As Label = CType(sender, Label)
            Dim container As RepeaterItem = CType(label.BindingContainer, RepeaterItem)
            label.Text = HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("PT_NO"), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(6, 5)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""PInfoTd"" style=""max-width: 25%; text-overflow: ellipsis; overflow: hidden;"">" & vbCrLf & "                                      ")
            literal.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""max-width: 5%;overflow: hidden;text-align:right;"">" & vbCrLf & "                                     ")
            literal.SetStaticString(2, vbCrLf & "                                </td>" & vbCrLf & "                                 <td style=""max-width: 15%;"">" & vbCrLf & "                                     ")
            literal.SetStaticString(3, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""max-width: 5%;"">" & vbCrLf & "                                     ")
            literal.SetStaticString(4, vbCrLf & "                                </td>" & vbCrLf & "                              " & vbCrLf & "                                <td style=""max-width: 13%;"">" & vbCrLf & "                           " & vbCrLf & "                                    ")
            literal.SetStaticString(5, vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        ")
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control23
            Return literal
        End Function

        Public Sub __DataBind__control23(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("PTC_PTNAME"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("OPN_AMOUNT"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("Info"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(3, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("OPC_FROM"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(4, Convert.ToString(IIf(container.DataItem("OPC_PAYMENTSTATUS") = "F", "Failed", IIf(container.DataItem("OPC_PAYMENTSTATUS") = "S", "Success", "Payment Initiated")), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(__ctrl As Control)
            Dim rowLiteral As DataBoundLiteralControl = __BuildControl__control17()
            Dim receiptHidden As HtmlInputHidden, paymentModeHidden As HtmlInputHidden, txnIdHidden As HtmlInputHidden
            Dim txnLiteral As DataBoundLiteralControl
            Dim patientLabel As Label
            Dim detailsLiteral As DataBoundLiteralControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowLiteral)
            receiptHidden = __BuildControl__control18()
            parser.AddParsedSubObject(receiptHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                   "))
            paymentModeHidden = __BuildControl__control19()
            parser.AddParsedSubObject(paymentModeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            txnIdHidden = __BuildControl__control20()
            parser.AddParsedSubObject(txnIdHidden)
            txnLiteral = __BuildControl__control21()
            parser.AddParsedSubObject(txnLiteral)
            patientLabel = __BuildControl__control22()
            parser.AddParsedSubObject(patientLabel)
            detailsLiteral = __BuildControl__control23()
            parser.AddParsedSubObject(detailsLiteral)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </table>" & vbCrLf & "                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlrptpat() As Repeater
            Dim repeater As New Repeater()
            rptpat = repeater
            repeater.TemplateControl = Me
            repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control15))
            repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control16))
            repeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control24))
            repeater.ID = "rptpat"
            Return repeater
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(__ctrl As Control)
            Dim progress As UpdateProgress
            Dim loadButton As Button
            Dim hidden As HiddenField
            Dim repeater As Repeater
            Dim fromBox As TextBox, toBox As TextBox
            Dim transIdInput As HtmlInputText, patientNoInput As HtmlInputText
            Dim statusSelect As HtmlSelect
            Dim gatewayList As DropDownList
            Dim searchButton As Button, clearButton As Button
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""SummaryDiv"" style=""width: 100%; box-sizing: border-box; margin-top: 40px;" & vbCrLf & "                padding: 4px;"">" & vbCrLf & "                "))
            progress = __BuildControldivLoadMessage()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12414, 373, True))
            fromBox = __BuildControltxtfrom()
            parser.AddParsedSubObject(fromBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                To" & vbCrLf & "                                "))
            toBox = __BuildControltxtto()
            parser.AddParsedSubObject(toBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width:20%;"">" & vbCrLf & "                               Trans. ID" & vbCrLf & "                                "))
            transIdInput = __BuildControltxtTransID()
            parser.AddParsedSubObject(transIdInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width:12%;"">" & vbCrLf & "                            Patient ID" & vbCrLf & "                                "))
            patientNoInput = __BuildControltxtPatientNo()
            parser.AddParsedSubObject(patientNoInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            " & vbCrLf & "                                    <td style=""width:16%;"">Status" & vbCrLf & "                            "))
            statusSelect = __BuildControlcmbStatus()
            parser.AddParsedSubObject(statusSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width:17%;"">" & vbCrLf & "                            Payment Gateway" & vbCrLf & "                            "))
            gatewayList = __BuildControlddlPayGateway()
            parser.AddParsedSubObject(gatewayList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            searchButton = __BuildControlbutsearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            clearButton = __BuildControlbtnClear()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                    " & vbCrLf & "                        </tr>" & vbCrLf & "                        "))
            loadButton = __BuildControlBtLoad()
            parser.AddParsedSubObject(loadButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            hidden = __BuildControlhiddenipno()
            parser.AddParsedSubObject(hidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12787, 257, True))
            repeater = __BuildControlrptpat()
            parser.AddParsedSubObject(repeater)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13044, 515, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "BtLoad"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(__ctrl As UpdatePanelTriggerCollection)
            Dim trigger As AsyncPostBackTrigger = __BuildControl__control26()
            __ctrl.Add(trigger)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel1 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control9))
            panel.ID = "UpdatePanel1"
            __BuildControl__control25(panel.Triggers)
            Return panel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim htmlForm As New HtmlForm()
            form1 = htmlForm
            htmlForm.ID = "form1"
            Dim manager As ScriptManager
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = htmlForm
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            manager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13559, 421, True))
            panel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13980, 3675, True))
            Return htmlForm
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(__ctrl As pp_onlinepaymentsearch_aspx)
            Me.InitializeCulture()
            Dim headControl As HtmlHead
            Dim htmlForm As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            headControl = __BuildControl__control2()
            parser.AddParsedSubObject(headControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            htmlForm = __BuildControlform1()
            parser.AddParsedSubObject(htmlForm)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -553446023
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
