Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Public Class cssd_kitproduction_aspx
        Inherits Global.CSSD_KitProduction
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/CSSD/KitProduction.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/CSSD/KitProduction.aspx"
                dependencies(1) = "~/CSSD/KitProduction.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlMeta
            Dim ctrl As HtmlMeta = New HtmlMeta()
            CType(ctrl, IAttributeAccessor).SetAttribute("http-equiv", "Content-Type")
            ctrl.Content = "text/html; charset=utf-8"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlTitle
            Dim ctrl As HtmlTitle = New HtmlTitle()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl("Kit Production"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim ctrl As HtmlHead = New HtmlHead("head")
            Dim metaControl As HtmlMeta = Me.__BuildControl__control3()
            Dim titleControl As HtmlTitle
            Dim styleLink As HtmlLink, recordStyleLink As HtmlLink, themeLink As HtmlLink
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(metaControl)
            titleControl = Me.__BuildControl__control4()
            parser.AddParsedSubObject(titleControl)
            styleLink = Me.__BuildControl__control5()
            parser.AddParsedSubObject(styleLink)
            recordStyleLink = Me.__BuildControl__control6()
            parser.AddParsedSubObject(recordStyleLink)
            themeLink = Me.__BuildControl__control7()
            parser.AddParsedSubObject(themeLink)
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
            Return ctrl
        End Function

        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            parameterContainer.Controls(4).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 0, 4766, True)
            __w.Write(Session("OutletCode"))
            Me.WriteUTF8ResourceString(__w, 4766, 14142, True)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(16) & "<div class=""divLoadStatus"">" & vbCrLf & Space(20) & "Processing.. Please Wait..." & vbCrLf & Space(16) & "</div>" & vbCrLf & Space(12)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            Me.divLoadMessage = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
            ctrl.ID = "divLoadMessage"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhfDecimalCount() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hfDecimalCount = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hfDecimalCount"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpnOutLte() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.SpnOutLte = ctrl
            ctrl.ID = "SpnOutLte"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(12)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtProductNumber() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtProductNumber = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ctrl.ID = "txtProductNumber"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDate() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtDate = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            ctrl.ID = "txtDate"
            ctrl.MaxLength = 10
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtMedicine() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtMedicine = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ctrl.ID = "txtMedicine"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnMedicine() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnMedicine = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMedicine"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtQuantity() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtQuantity = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtQuantity"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; width: 60%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtBatch() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtBatch = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ctrl.ID = "txtBatch"
            ctrl.MaxLength = 15
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtExpiryDate() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtExpiryDate = ctrl
            ctrl.Name = "txtDateFrom"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtExpiryDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY")
            ctrl.MaxLength = 10
            ctrl.Size = 14
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtOriginalMrp() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtOriginalMrp = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "advamnt")
            ctrl.ID = "txtOriginalMrp"
            ctrl.MaxLength = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "B"
            ctrl.Text = "Box"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "P"
            ctrl.Text = "Pack"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "N"
            ctrl.Text = "No"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlddlMrpType() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.ddlMrpType = ctrl
            ctrl.ID = "ddlMrpType"
            Dim boxItem As ListItem = Me.__BuildControl__control10()
            Dim packItem As ListItem, noItem As ListItem
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(boxItem)
            packItem = Me.__BuildControl__control11()
            parser.AddParsedSubObject(packItem)
            noItem = Me.__BuildControl__control12()
            parser.AddParsedSubObject(noItem)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtMrp() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtMrp = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtMrp"
            ctrl.MaxLength = 13
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 55%; text-align: right")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlddlProdType() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.ddlProdType = ctrl
            ctrl.ID = "ddlProdType"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 83%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "ChkMarkall"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim ctlChkMarkall As HtmlInputCheckBox
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18908, 2259, True))
            ctlChkMarkall = Me.__BuildControl__control14()
            parser.AddParsedSubObject(ctlChkMarkall)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21167, 812, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & Space(52) & "<tr>" & vbCrLf & Space(56) & "<td align=""center"">" & vbCrLf & Space(60))
            ctrl.SetStaticString(1, vbCrLf & Space(60))
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control16
            Return ctrl
        End Function

        Public Sub __DataBind__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSLno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control17
            Return ctrl
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMedicinecode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control18
            Return ctrl
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("MedicineCode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSupplierCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control19
            Return ctrl
        End Function

        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("SupplierCode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDocNo"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control20
            Return ctrl
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("DOCNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDocDate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control21
            Return ctrl
        End Function

        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("DOCDT"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDocType"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control22
            Return ctrl
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("DOCTYPE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItcSlno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control23
            Return ctrl
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("ITC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPurchaseType"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control24
            Return ctrl
        End Function

        Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("PurchaseType"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnRate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control25
            Return ctrl
        End Function

        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("Rate"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMrp"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control26
            Return ctrl
        End Function

        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("MRP"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMrpType"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control27
            Return ctrl
        End Function

        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("MRPTYPE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnStrip"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control28
            Return ctrl
        End Function

        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("Strip"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPack"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control29
            Return ctrl
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("PACK"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnTaxCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control30
            Return ctrl
        End Function

        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("TAXCODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblCategory"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control31
            Return ctrl
        End Function

        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Me.Server.HtmlEncode(Convert.ToString(Me.Eval("MedCategory"), CultureInfo.CurrentCulture)), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidCategory"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control32
            Return ctrl
        End Function

        Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("MedCategory"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & Space(56) & "</td>" & vbCrLf & Space(56) & "<td style=""width: 31%;"" align=""left"">" & vbCrLf & Space(60))
            ctrl.SetStaticString(1, vbCrLf & Space(60))
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control33
            Return ctrl
        End Function

        Public Sub __DataBind__control33(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Me.Server.HtmlEncode(Convert.ToString(Container.DataItem("Medicine"), CultureInfo.CurrentCulture)), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            ctrl.ID = "hidMedicine"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control34
            Return ctrl
        End Function

        Public Sub __DataBinding__control34(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Medicine"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & Space(56) & "</td>" & vbCrLf & Space(56) & "<td align=""left"">" & vbCrLf & Space(60))
            ctrl.SetStaticString(1, vbCrLf & Space(60))
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control35
            Return ctrl
        End Function

        Public Sub __DataBind__control35(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Me.Server.HtmlEncode(Convert.ToString(Container.DataItem("Batch"), CultureInfo.CurrentCulture)), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidBatch"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control36
            Return ctrl
        End Function

        Public Sub __DataBinding__control36(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Batch"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & Space(56) & "</td>" & vbCrLf & Space(56) & "<td align=""left"">" & vbCrLf & Space(60))
            ctrl.SetStaticString(1, vbCrLf & Space(60))
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control37
            Return ctrl
        End Function

        Public Sub __DataBind__control37(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Me.Server.HtmlEncode(Convert.ToString(Container.DataItem("ExpiryDate"), CultureInfo.CurrentCulture)), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidExpiryDate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control38
            Return ctrl
        End Function

        Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("ExpiryDate"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & Space(56) & "</td>" & vbCrLf & Space(56) & "<td align=""right"">" & vbCrLf & Space(60))
            ctrl.SetStaticString(1, vbCrLf & Space(60))
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control39
            Return ctrl
        End Function

        Public Sub __DataBind__control39(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("ITN_QTY"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidqoh"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control40
            Return ctrl
        End Function

        Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("ITN_QTY"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & Space(56) & "</td>" & vbCrLf & Space(56) & "<td align=""right"">" & vbCrLf & Space(60))
            ctrl.SetStaticString(1, vbCrLf & Space(60))
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control41
            Return ctrl
        End Function

        Public Sub __DataBind__control41(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("Qty"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidQty"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control42
            Return ctrl
        End Function

        Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Qty"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & Space(56) & "</td>" & vbCrLf & Space(56) & "<td style=""display: none;"" align=""right"">" & vbCrLf & Space(60))
            ctrl.SetStaticString(1, vbCrLf & Space(60))
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control43
            Return ctrl
        End Function

        Public Sub __DataBind__control43(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("LOOSE"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidLOOSE"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control44
            Return ctrl
        End Function

        Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("LOOSE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblRate"
            ctrl.CssClass = "advamnt"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control45
            Return ctrl
        End Function

        Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Container.DataItem("Rate"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblAmount"
            ctrl.CssClass = "advamnt"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control46
            Return ctrl
        End Function

        Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Container.DataItem("QTY") * Container.DataItem("Rate"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidAmount"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control47
            Return ctrl
        End Function

        Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("QTY") * Container.DataItem("Rate"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemSlno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control48
            Return ctrl
        End Function

        Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSaved"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control49
            Return ctrl
        End Function

        Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Saved"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidRemoved"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control50
            Return ctrl
        End Function

        Public Sub __DataBinding__control50(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Removed"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidEdited"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control51
            Return ctrl
        End Function

        Public Sub __DataBinding__control51(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Edited"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "changeBTNStatus();")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Approve")
            ctrl.ID = "chkSelect"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control52
            Return ctrl
        End Function

        Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Checked = CBool(If(Container.DataItem("ChkStatus") = "Y", "True", "False"))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As ImageButton
            Dim ctrl As ImageButton = New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgEdit"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px; margin-left: 5px;")
            ctrl.CssClass = "NewButton"
            ctrl.ImageUrl = "../Img/Edit.png"
            ctrl.ToolTip = "Edit Row"
            ctrl.CommandName = "EditRow"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control53
            Return ctrl
        End Function

        Public Sub __DataBinding__control53(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As ImageButton
            Dim ctrl As ImageButton = New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgDelete"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px")
            ctrl.CssClass = "NewButton"
            ctrl.ImageUrl = "../Img/boxclose.png"
            ctrl.ToolTip = "Delete Row"
            ctrl.CommandName = "DeleteRow"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control54
            Return ctrl
        End Function

        Public Sub __DataBinding__control54(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            CType(target, IAttributeAccessor).SetAttribute("data-itcode", Convert.ToString(Container.DataItem("MedicineCode"), CultureInfo.CurrentCulture))
            CType(target, IAttributeAccessor).SetAttribute("data-batch", Convert.ToString(Container.DataItem("Batch"), CultureInfo.CurrentCulture))
            target.CommandArgument = Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = Me.__BuildControl__control16()
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(rowStart)
            Dim ctlHidSLno As HtmlInputHidden = Me.__BuildControl__control17()
            parser.AddParsedSubObject(ctlHidSLno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHdnMedicinecode As HtmlInputHidden = Me.__BuildControl__control18()
            parser.AddParsedSubObject(ctlHdnMedicinecode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHdnSupplierCode As HtmlInputHidden = Me.__BuildControl__control19()
            parser.AddParsedSubObject(ctlHdnSupplierCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHdnDocNo As HtmlInputHidden = Me.__BuildControl__control20()
            parser.AddParsedSubObject(ctlHdnDocNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHdnDocDate As HtmlInputHidden = Me.__BuildControl__control21()
            parser.AddParsedSubObject(ctlHdnDocDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHdnDocType As HtmlInputHidden = Me.__BuildControl__control22()
            parser.AddParsedSubObject(ctlHdnDocType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHdnItcSlno As HtmlInputHidden = Me.__BuildControl__control23()
            parser.AddParsedSubObject(ctlHdnItcSlno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHdnPurchaseType As HtmlInputHidden = Me.__BuildControl__control24()
            parser.AddParsedSubObject(ctlHdnPurchaseType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHdnRate As HtmlInputHidden = Me.__BuildControl__control25()
            parser.AddParsedSubObject(ctlHdnRate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHdnMrp As HtmlInputHidden = Me.__BuildControl__control26()
            parser.AddParsedSubObject(ctlHdnMrp)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHdnMrpType As HtmlInputHidden = Me.__BuildControl__control27()
            parser.AddParsedSubObject(ctlHdnMrpType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHdnStrip As HtmlInputHidden = Me.__BuildControl__control28()
            parser.AddParsedSubObject(ctlHdnStrip)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHdnPack As HtmlInputHidden = Me.__BuildControl__control29()
            parser.AddParsedSubObject(ctlHdnPack)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHdnTaxCode As HtmlInputHidden = Me.__BuildControl__control30()
            parser.AddParsedSubObject(ctlHdnTaxCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(56) & "</td>" & vbCrLf & Space(56) & "<td align=""left"">" & vbCrLf & Space(60)))
            Dim ctlLblCategory As Label = Me.__BuildControl__control31()
            parser.AddParsedSubObject(ctlLblCategory)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHidCategory As HtmlInputHidden = Me.__BuildControl__control32()
            parser.AddParsedSubObject(ctlHidCategory)
            Dim medicineCell As DataBoundLiteralControl = Me.__BuildControl__control33()
            parser.AddParsedSubObject(medicineCell)
            Dim ctlHidMedicine As HtmlInputHidden = Me.__BuildControl__control34()
            parser.AddParsedSubObject(ctlHidMedicine)
            Dim batchCell As DataBoundLiteralControl = Me.__BuildControl__control35()
            parser.AddParsedSubObject(batchCell)
            Dim ctlHidBatch As HtmlInputHidden = Me.__BuildControl__control36()
            parser.AddParsedSubObject(ctlHidBatch)
            Dim expiryCell As DataBoundLiteralControl = Me.__BuildControl__control37()
            parser.AddParsedSubObject(expiryCell)
            Dim ctlHidExpiryDate As HtmlInputHidden = Me.__BuildControl__control38()
            parser.AddParsedSubObject(ctlHidExpiryDate)
            Dim stockCell As DataBoundLiteralControl = Me.__BuildControl__control39()
            parser.AddParsedSubObject(stockCell)
            Dim ctlHidqoh As HtmlInputHidden = Me.__BuildControl__control40()
            parser.AddParsedSubObject(ctlHidqoh)
            Dim quantityCell As DataBoundLiteralControl = Me.__BuildControl__control41()
            parser.AddParsedSubObject(quantityCell)
            Dim ctlHidQty As HtmlInputHidden = Me.__BuildControl__control42()
            parser.AddParsedSubObject(ctlHidQty)
            Dim looseCell As DataBoundLiteralControl = Me.__BuildControl__control43()
            parser.AddParsedSubObject(looseCell)
            Dim ctlHidLOOSE As HtmlInputHidden = Me.__BuildControl__control44()
            parser.AddParsedSubObject(ctlHidLOOSE)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(56) & "</td>" & vbCrLf & Space(56) & "<td align=""right"">" & vbCrLf & Space(60)))
            Dim ctlLblRate As Label = Me.__BuildControl__control45()
            parser.AddParsedSubObject(ctlLblRate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(56) & "</td>" & vbCrLf & Space(56) & "<td align=""right"">" & vbCrLf & Space(60)))
            Dim ctlLblAmount As Label = Me.__BuildControl__control46()
            parser.AddParsedSubObject(ctlLblAmount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHidAmount As HtmlInputHidden = Me.__BuildControl__control47()
            parser.AddParsedSubObject(ctlHidAmount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHidItemSlno As HtmlInputHidden = Me.__BuildControl__control48()
            parser.AddParsedSubObject(ctlHidItemSlno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHidSaved As HtmlInputHidden = Me.__BuildControl__control49()
            parser.AddParsedSubObject(ctlHidSaved)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHidRemoved As HtmlInputHidden = Me.__BuildControl__control50()
            parser.AddParsedSubObject(ctlHidRemoved)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60)))
            Dim ctlHidEdited As HtmlInputHidden = Me.__BuildControl__control51()
            parser.AddParsedSubObject(ctlHidEdited)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(56) & "</td>" & vbCrLf & Space(56) & "<td width=""10px"" align=""center"" class=""chkSelect"" nowrap>" & vbCrLf & vbCrLf & Space(60)))
            Dim ctlChkSelect As HtmlInputCheckBox = Me.__BuildControl__control52()
            parser.AddParsedSubObject(ctlChkSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & Space(56) & "</td>" & vbCrLf & Space(56) & "<td width=""10px"" align=""center"" nowrap>" & vbCrLf & Space(60)))
            Dim ctlImgEdit As ImageButton = Me.__BuildControl__control53()
            parser.AddParsedSubObject(ctlImgEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(56) & "</td>" & vbCrLf & Space(56) & "<td width=""10px"" nowrap>" & vbCrLf & Space(60)))
            Dim ctlImgDelete As ImageButton = Me.__BuildControl__control54()
            parser.AddParsedSubObject(ctlImgDelete)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60) & vbCrLf & Space(56) & "</td>" & vbCrLf & Space(52) & "</tr>" & vbCrLf & Space(48)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ctrl.ID = "txtCategory"
            CType(ctrl, IAttributeAccessor).SetAttribute("headerstyle-horizontalalign", "left")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "6")
            CType(ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Category")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: left; padding-right: 2px; width: 100px;")
            ctrl.Size = 108
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnslno"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidCategoryName"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidCategoryCode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "foothdnSupplierCode"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "foothdnDocNo"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "foothdnDocDate"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control63() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "foothdnDocType"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "foothdnItcSlno"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "foothdnPurchaseType"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "foothdnRate"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "foothdnMrp"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "foothdnMrpType"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "foothdnStrip"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "foothdnPack"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "foothdnTaxCode"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnmc_code"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control73() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnmcc_desc"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnit_code"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control75() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnitc_desc"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control76() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnqoh"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ctrl.ID = "TxtMedicineName"
            CType(ctrl, IAttributeAccessor).SetAttribute("headerstyle-horizontalalign", "left")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "6")
            CType(ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Medicine")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: left; padding-right: 2px; width: 200px;")
            ctrl.Size = 108
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control78() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidMedicineName"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control79() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidMedicineCode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control80() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ctrl.ID = "txtBatch"
            CType(ctrl, IAttributeAccessor).SetAttribute("headerstyle-horizontalalign", "left")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "6")
            CType(ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Batch")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: left; padding-right: 2px; width: 150px;")
            ctrl.Disabled = True
            ctrl.Size = 108
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control81() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidBatch"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control82() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtExpiryDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("headerstyle-horizontalalign", "left")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "two-digits Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Expiry Date")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: left; padding-right: 2px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "Off")
            ctrl.MaxLength = 10
            ctrl.Size = 10
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "7")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control83() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtQoh"
            CType(ctrl, IAttributeAccessor).SetAttribute("headerstyle-horizontalalign", "right")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "two-digits")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "QOH")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; padding-right: 2px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "Off")
            ctrl.MaxLength = 10
            ctrl.Size = 10
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "7")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control84() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtQTY"
            CType(ctrl, IAttributeAccessor).SetAttribute("headerstyle-horizontalalign", "right")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "two-digits Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Quantity")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; padding-right: 2px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "Off")
            ctrl.MaxLength = 10
            ctrl.Size = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "7")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control85() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtLoose"
            CType(ctrl, IAttributeAccessor).SetAttribute("headerstyle-horizontalalign", "right")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "two-digits Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Loose Quantity")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; padding-right: 2px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "Off")
            ctrl.MaxLength = 10
            ctrl.Size = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "7")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control86() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtRate"
            CType(ctrl, IAttributeAccessor).SetAttribute("headerstyle-horizontalalign", "right")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "two-digits Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Rate")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; padding-right: 2px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "Off")
            ctrl.MaxLength = 10
            ctrl.Size = 10
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "7")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control87() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtAmount"
            CType(ctrl, IAttributeAccessor).SetAttribute("headerstyle-horizontalalign", "right")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "two-digits Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Amount")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; padding-right: 2px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "Off")
            ctrl.MaxLength = 10
            ctrl.Size = 10
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "7")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control88() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidchkstatus"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control89() As ImageButton
            Dim ctrl As ImageButton = New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/OK.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px; width: 18px; height: 18px;")
            ctrl.CommandName = "AddRow"
            ctrl.TabIndex = 8
            ctrl.CssClass = "NewButton"
            ctrl.ID = "imgAdd"
            ctrl.ToolTip = "Add Item"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control90() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFootItemSlno"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control91() As ImageButton
            Dim ctrl As ImageButton = New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../img/boxclose.png"
            ctrl.ID = "imgClear"
            CType(ctrl, IAttributeAccessor).SetAttribute("alt", "clear")
            ctrl.CommandName = "ClearItem"
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Clear")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px; cursor: pointer; width: 18px; height: 18px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control55(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21979, 560, True))
            Dim ctlTxtCategory As HtmlInputText = Me.__BuildControl__control56()
            parser.AddParsedSubObject(ctlTxtCategory)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlHdnslno As HtmlInputHidden = Me.__BuildControl__control57()
            parser.AddParsedSubObject(ctlHdnslno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlHidCategoryName As HtmlInputHidden = Me.__BuildControl__control58()
            parser.AddParsedSubObject(ctlHidCategoryName)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlHidCategoryCode As HtmlInputHidden = Me.__BuildControl__control59()
            parser.AddParsedSubObject(ctlHidCategoryCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlFoothdnSupplierCode As HtmlInputHidden = Me.__BuildControl__control60()
            parser.AddParsedSubObject(ctlFoothdnSupplierCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlFoothdnDocNo As HtmlInputHidden = Me.__BuildControl__control61()
            parser.AddParsedSubObject(ctlFoothdnDocNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlFoothdnDocDate As HtmlInputHidden = Me.__BuildControl__control62()
            parser.AddParsedSubObject(ctlFoothdnDocDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlFoothdnDocType As HtmlInputHidden = Me.__BuildControl__control63()
            parser.AddParsedSubObject(ctlFoothdnDocType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlFoothdnItcSlno As HtmlInputHidden = Me.__BuildControl__control64()
            parser.AddParsedSubObject(ctlFoothdnItcSlno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlFoothdnPurchaseType As HtmlInputHidden = Me.__BuildControl__control65()
            parser.AddParsedSubObject(ctlFoothdnPurchaseType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlFoothdnRate As HtmlInputHidden = Me.__BuildControl__control66()
            parser.AddParsedSubObject(ctlFoothdnRate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlFoothdnMrp As HtmlInputHidden = Me.__BuildControl__control67()
            parser.AddParsedSubObject(ctlFoothdnMrp)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlFoothdnMrpType As HtmlInputHidden = Me.__BuildControl__control68()
            parser.AddParsedSubObject(ctlFoothdnMrpType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlFoothdnStrip As HtmlInputHidden = Me.__BuildControl__control69()
            parser.AddParsedSubObject(ctlFoothdnStrip)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlFoothdnPack As HtmlInputHidden = Me.__BuildControl__control70()
            parser.AddParsedSubObject(ctlFoothdnPack)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlFoothdnTaxCode As HtmlInputHidden = Me.__BuildControl__control71()
            parser.AddParsedSubObject(ctlFoothdnTaxCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlHdnmcCode As HtmlInputHidden = Me.__BuildControl__control72()
            parser.AddParsedSubObject(ctlHdnmcCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlHdnmccDesc As HtmlInputHidden = Me.__BuildControl__control73()
            parser.AddParsedSubObject(ctlHdnmccDesc)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlHdnitCode As HtmlInputHidden = Me.__BuildControl__control74()
            parser.AddParsedSubObject(ctlHdnitCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlHdnitcDesc As HtmlInputHidden = Me.__BuildControl__control75()
            parser.AddParsedSubObject(ctlHdnitcDesc)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlHdnqoh As HtmlInputHidden = Me.__BuildControl__control76()
            parser.AddParsedSubObject(ctlHdnqoh)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & Space(60) & "</td>" & vbCrLf & Space(60) & "<td width=""2%"" nowrap style=""text-align: left"">" & vbCrLf & Space(64)))
            Dim ctlTxtMedicineName As HtmlInputText = Me.__BuildControl__control77()
            parser.AddParsedSubObject(ctlTxtMedicineName)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlHidMedicineName As HtmlInputHidden = Me.__BuildControl__control78()
            parser.AddParsedSubObject(ctlHidMedicineName)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlHidMedicineCode As HtmlInputHidden = Me.__BuildControl__control79()
            parser.AddParsedSubObject(ctlHidMedicineCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60) & "</td>" & vbCrLf & Space(60) & "<td width=""2%"" nowrap style=""text-align: left"">" & vbCrLf & Space(64)))
            Dim ctlTxtBatch As HtmlInputText = Me.__BuildControl__control80()
            parser.AddParsedSubObject(ctlTxtBatch)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlHidBatch As HtmlInputHidden = Me.__BuildControl__control81()
            parser.AddParsedSubObject(ctlHidBatch)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60) & "</td>" & vbCrLf & Space(60) & "<td width=""2%"" nowrap style=""text-align: left"">" & vbCrLf & Space(64)))
            Dim ctlTxtExpiryDate As HtmlInputText = Me.__BuildControl__control82()
            parser.AddParsedSubObject(ctlTxtExpiryDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60) & "</td>" & vbCrLf & Space(60) & "<td width=""2%"" nowrap style=""text-align: right"">" & vbCrLf & Space(64)))
            Dim ctlTxtQoh As HtmlInputText = Me.__BuildControl__control83()
            parser.AddParsedSubObject(ctlTxtQoh)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60) & "</td>" & vbCrLf & Space(60) & "<td width=""2%"" nowrap style=""text-align: right"">" & vbCrLf & Space(64)))
            Dim ctlTxtQTY As HtmlInputText = Me.__BuildControl__control84()
            parser.AddParsedSubObject(ctlTxtQTY)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22539, 263, True))
            Dim ctlTxtLoose As HtmlInputText = Me.__BuildControl__control85()
            parser.AddParsedSubObject(ctlTxtLoose)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60) & "</td>" & vbCrLf & Space(60) & "<td width=""2%"" nowrap style=""text-align: right"">" & vbCrLf & Space(64)))
            Dim ctlTxtRate As HtmlInputText = Me.__BuildControl__control86()
            parser.AddParsedSubObject(ctlTxtRate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60) & "</td>" & vbCrLf & Space(60) & "<td width=""2%"" nowrap style=""text-align: right"">" & vbCrLf & Space(64)))
            Dim ctlTxtAmount As HtmlInputText = Me.__BuildControl__control87()
            parser.AddParsedSubObject(ctlTxtAmount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60) & "</td>" & vbCrLf & Space(60) & "<td width=""10px"" align=""right"" class=""chkSelect"" nowrap>" & vbCrLf & Space(64)))
            Dim ctlHidchkstatus As HtmlInputHidden = Me.__BuildControl__control88()
            parser.AddParsedSubObject(ctlHidchkstatus)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60) & "</td>" & vbCrLf & Space(60) & "<td width=""10px"" align=""center"" nowrap>" & vbCrLf & Space(64)))
            Dim ctlImgAdd As ImageButton = Me.__BuildControl__control89()
            parser.AddParsedSubObject(ctlImgAdd)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(60) & "</td>" & vbCrLf & Space(60) & "<td width=""10px"" nowrap>" & vbCrLf & Space(64)))
            Dim ctlHidFootItemSlno As HtmlInputHidden = Me.__BuildControl__control90()
            parser.AddParsedSubObject(ctlHidFootItemSlno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
            Dim ctlImgClear As ImageButton = Me.__BuildControl__control91()
            parser.AddParsedSubObject(ctlImgClear)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22802, 304, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptItemSelection() As Repeater
            Dim ctrl As Repeater = New Repeater()
            Me.rptItemSelection = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control15))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control55))
            ctrl.ID = "rptItemSelection"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnMode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnMode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidmccode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidmccode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidmccode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivMedicine() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divMedicine = ctrl
            ctrl.ID = "divMedicine"
            ctrl.Visible = False
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "overflow: hidden; padding: 0px; width: 100%;")
            Dim itemRepeater As Repeater
            Dim modeHidden As HtmlInputHidden, categoryHidden As HtmlInputHidden
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & Space(44)))
            itemRepeater = Me.__BuildControlrptItemSelection()
            parser.AddParsedSubObject(itemRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            modeHidden = Me.__BuildControlhdnMode()
            parser.AddParsedSubObject(modeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            categoryHidden = Me.__BuildControlhidmccode()
            parser.AddParsedSubObject(categoryHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivLeftSelection() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivLeftSelection = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "DivLeftSelection"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "overflow: hidden; color: #000;")
            Dim productNumberText As HtmlInputText, mrpText As HtmlInputText
            Dim prodTypeSelect As HtmlSelect
            Dim medicineDiv As HtmlGenericControl
            Dim dateText As HtmlInputText, medicineText As HtmlInputText
            Dim medicineHidden As HtmlInputHidden
            Dim quantityText As HtmlInputText, batchText As HtmlInputText, expiryText As HtmlInputText, originalMrpText As HtmlInputText
            Dim mrpTypeSelect As HtmlSelect
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23106, 746, True))
            productNumberText = Me.__BuildControltxtProductNumber()
            parser.AddParsedSubObject(productNumberText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23852, 372, True))
            dateText = Me.__BuildControltxtDate()
            parser.AddParsedSubObject(dateText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24224, 371, True))
            medicineText = Me.__BuildControltxtMedicine()
            parser.AddParsedSubObject(medicineText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(56)))
            medicineHidden = Me.__BuildControlhdnMedicine()
            parser.AddParsedSubObject(medicineHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24595, 316, True))
            quantityText = Me.__BuildControltxtQuantity()
            parser.AddParsedSubObject(quantityText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24911, 379, True))
            batchText = Me.__BuildControltxtBatch()
            parser.AddParsedSubObject(batchText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25290, 328, True))
            expiryText = Me.__BuildControltxtExpiryDate()
            parser.AddParsedSubObject(expiryText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25618, 334, True))
            originalMrpText = Me.__BuildControltxtOriginalMrp()
            parser.AddParsedSubObject(originalMrpText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25952, 464, True))
            mrpTypeSelect = Me.__BuildControlddlMrpType()
            parser.AddParsedSubObject(mrpTypeSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(56)))
            mrpText = Me.__BuildControltxtMrp()
            parser.AddParsedSubObject(mrpText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26416, 302, True))
            prodTypeSelect = Me.__BuildControlddlProdType()
            parser.AddParsedSubObject(prodTypeSelect)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26718, 393, True))
            medicineDiv = Me.__BuildControldivMedicine()
            parser.AddParsedSubObject(medicineDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(36) & "</td>" & vbCrLf & Space(32) & "</tr>" & vbCrLf & Space(28) & "</table>" & vbCrLf & vbCrLf & Space(24)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtSerialNo() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtSerialNo = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_single")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.Name = "txtSerialNo"
            ctrl.ID = "txtSerialNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("autofocusvalue", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Production No")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 50%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDateFrom() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtDateFrom = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDateFrom"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/MM/yyyy")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 60%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDateTo() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtDateTo = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDateTo"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/MM/yyyy")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 60%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtItem() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtItem = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_single")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.Name = "txtItem"
            ctrl.ID = "txtItem"
            ctrl.Value = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Item Name")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 60%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidItemCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidItemCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemCode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtStrlizeType() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            Me.txtStrlizeType = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtStrlizeType"
            ctrl.Width = New Unit(60.0R, UnitType.Percentage)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 0%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBtnSearch() As HtmlButton
            Dim ctrl As HtmlButton = New HtmlButton()
            Me.BtnSearch = ctrl
            ctrl.ID = "BtnSearch"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "R")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "search")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 0px; margin-left: 24px;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48) & "<u>S</u>earch [Alt+R]"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control92(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27111, 2076, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control94() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(9, 8)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & Space(40) & "<body>" & vbCrLf & Space(44) & "<tr>" & vbCrLf & Space(48) & "<td style=""width: 3%; text-align: left;"">" & vbCrLf & Space(52))
            ctrl.SetStaticString(1, "   " & vbCrLf & Space(48) & "</td>" & vbCrLf & Space(48) & "<td style=""width: 6.5%; text-align: left;"">" & vbCrLf & vbCrLf & Space(52))
            ctrl.SetStaticString(2, vbCrLf & Space(48) & "</td>" & vbCrLf & Space(48) & "<td style=""width: 10%; text-align: left;"">" & vbCrLf & vbCrLf & vbCrLf & Space(52))
            ctrl.SetStaticString(3, Space(29) & vbCrLf & Space(48) & "</td>" & vbCrLf & vbCrLf & Space(48) & "<td style=""width: 10%; text-align: left;"">" & vbCrLf & Space(52))
            ctrl.SetStaticString(4, " " & vbCrLf & Space(45) & vbCrLf & Space(48) & "</td>" & vbCrLf & Space(48) & "<td style=""width: 15%; text-align: left;"">" & vbCrLf & vbCrLf & Space(52))
            ctrl.SetStaticString(5, vbCrLf & Space(48) & "</td>" & vbCrLf & Space(48) & "<td style=""width: 5%; text-align: right; padding-right: 5%;"">" & vbCrLf & vbCrLf & Space(52))
            ctrl.SetStaticString(6, vbCrLf & Space(48) & "</td>" & vbCrLf & Space(48) & "<td style=""width: 10%; text-align: left;"">" & vbCrLf & vbCrLf & Space(52))
            ctrl.SetStaticString(7, vbCrLf & Space(48) & "</td>" & vbCrLf & Space(48) & "<td style=""width: 10%; text-align: left;"">" & vbCrLf & vbCrLf & Space(52))
            ctrl.SetStaticString(8, vbCrLf & Space(48) & "</td>" & vbCrLf & Space(48) & "<td style=""width: 10%; text-align: right;"">" & vbCrLf & vbCrLf & Space(52))
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control94
            Return ctrl
        End Function

        Public Sub __DataBind__control94(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(Me.Server.HtmlEncode(Convert.ToString(Container.DataItem("PM_NO"), CultureInfo.CurrentCulture)), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(DataBinder.Eval(Container.DataItem, "PMD_DATE", "{0:dd/MM/yyyy}"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, Convert.ToString(DataBinder.Eval(Container.DataItem, "PMD_EXPDATE", "{0:dd/MM/yyyy}"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, Convert.ToString(Me.Server.HtmlEncode(Convert.ToString(Container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture)), CultureInfo.CurrentCulture))
            target.SetDataBoundString(5, Convert.ToString(Container.DataItem("PMN_QTY"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(6, Convert.ToString(Me.Server.HtmlEncode(Convert.ToString(Container.DataItem("PMC_BATCHNO"), CultureInfo.CurrentCulture)), CultureInfo.CurrentCulture))
            target.SetDataBoundString(7, Convert.ToString(Me.Server.HtmlEncode(Convert.ToString(Container.DataItem("STC_DESC"), CultureInfo.CurrentCulture)), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control95() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblMrp"
            ctrl.CssClass = "advamnt"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control95
            Return ctrl
        End Function

        Public Sub __DataBinding__control95(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Container.DataItem("PMN_MRP"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control96() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & vbCrLf & Space(48) & "</td>" & vbCrLf & Space(48) & "<td style=""width: 10%; text-align: left; padding-left: 5px;"">" & vbCrLf & vbCrLf & vbCrLf & Space(52))
            ctrl.SetStaticString(1, vbCrLf & Space(48) & "</td>" & vbCrLf & vbCrLf & Space(44) & "</tr>" & vbCrLf & Space(40) & "</body>" & vbCrLf & Space(36))
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control96
            Return ctrl
        End Function

        Public Sub __DataBind__control96(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(If(IsDBNull(Container.DataItem("PMC_CSSDSTATUS")), "", IIf(Container.DataItem("PMC_CSSDSTATUS") = "N", "Not Sterilizad", IIf(Container.DataItem("PMC_CSSDSTATUS") = "Y", "Sterilization Complete", IIf(Container.DataItem("PMC_CSSDSTATUS") = "S", "Sterilization Start", "")))), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control93(ByVal __ctrl As Control)
            Dim rowCells As DataBoundLiteralControl = Me.__BuildControl__control94()
            Dim mrpLabel As Label
            Dim statusCell As DataBoundLiteralControl
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(rowCells)
            mrpLabel = Me.__BuildControl__control95()
            parser.AddParsedSubObject(mrpLabel)
            statusCell = Me.__BuildControl__control96()
            parser.AddParsedSubObject(statusCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control97(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40) & "</table>" & vbCrLf & Space(36)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptSearchProduct() As Repeater
            Dim ctrl As Repeater = New Repeater()
            Me.rptSearchProduct = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control92))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control93))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control97))
            ctrl.ID = "rptSearchProduct"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_SearchItem() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.div_SearchItem = ctrl
            ctrl.ID = "div_SearchItem"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", " ")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; box-sizing: border-box; float: left; margin-top: 3px; overflow: auto;")
            Dim productRepeater As Repeater
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & Space(32)))
            productRepeater = Me.__BuildControlrptSearchProduct()
            parser.AddParsedSubObject(productRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(28)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivSearch() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivSearch = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "DivSearch"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "overflow: hidden; color: #000;")
            ctrl.Visible = False
            Dim serialText As HtmlInputText, dateFromText As HtmlInputText, dateToText As HtmlInputText, itemText As HtmlInputText
            Dim itemCodeHidden As HtmlInputHidden
            Dim typeList As DropDownList
            Dim searchButton As HtmlButton
            Dim searchItemDiv As HtmlGenericControl
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29187, 456, True))
            serialText = Me.__BuildControltxtSerialNo()
            parser.AddParsedSubObject(serialText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40) & "</td>" & vbCrLf & vbCrLf & Space(40) & "<td style=""width: 10%; box-sizing: border-box;"">Date From" & vbCrLf & Space(50)))
            dateFromText = Me.__BuildControltxtDateFrom()
            parser.AddParsedSubObject(dateFromText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29643, 315, True))
            dateToText = Me.__BuildControltxtDateTo()
            parser.AddParsedSubObject(dateToText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29958, 267, True))
            itemText = Me.__BuildControltxtItem()
            parser.AddParsedSubObject(itemText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            itemCodeHidden = Me.__BuildControlhidItemCode()
            parser.AddParsedSubObject(itemCodeHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30225, 324, True))
            typeList = Me.__BuildControltxtStrlizeType()
            parser.AddParsedSubObject(typeList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40) & "</td>" & vbCrLf & Space(40) & "<td style=""width: 6%; box-sizing: border-box;"">" & vbCrLf & vbCrLf & Space(44)))
            searchButton = Me.__BuildControlBtnSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & Space(40) & "</td>" & vbCrLf & Space(36) & "</tr>" & vbCrLf & vbCrLf & Space(32) & "</table>" & vbCrLf & vbCrLf & Space(28) & "</div>" & vbCrLf & Space(28)))
            searchItemDiv = Me.__BuildControldiv_SearchItem()
            parser.AddParsedSubObject(searchItemDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(24)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As Button
            Dim ctrl As Button = New Button()
            Me.btSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btSave"
            ctrl.CssClass = "NewButton"
            ctrl.AccessKey = "S"
            ctrl.Text = "Save[Alt+S]"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; height: 30px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlViewButton() As Button
            Dim ctrl As Button = New Button()
            Me.ViewButton = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ViewButton"
            ctrl.CssClass = "NewButton"
            ctrl.Text = "Search"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 5px; height: 30px; width: 100px;")
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnLoadIngredients() As Button
            Dim ctrl As Button = New Button()
            Me.btnLoadIngredients = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnLoadIngredients"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; display: none;")
            ctrl.Text = "Load"
            ctrl.CssClass = "NewButton"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnGracePeriod() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnGracePeriod = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnGracePeriod"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivDisplay() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divDisplay = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divDisplay"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(24)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            Dim leftSelectionDiv As HtmlGenericControl, searchDiv As HtmlGenericControl
            Dim saveButton As Button, viewSearchButton As Button, loadButton As Button
            Dim gracePeriodHidden As HtmlInputHidden
            Dim displayDiv As HtmlGenericControl
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & Space(20) & "<div id=""MedTable"" class=""InnTable"" style=""padding: 2px; left: -1px; overflow: hidden;"">" & vbCrLf & Space(24)))
            leftSelectionDiv = Me.__BuildControlDivLeftSelection()
            parser.AddParsedSubObject(leftSelectionDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(24)))
            searchDiv = Me.__BuildControlDivSearch()
            parser.AddParsedSubObject(searchDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(24) & "<div id=""divFooterTools"" class=""LGBorder LGShadow"" style=""position: fixed; bottom: -4px; left: 0px; background-color: #f1f1f1; width: 98.3%; padding: 10px; text-align: right;"">" & vbCrLf & Space(28)))
            saveButton = Me.__BuildControlbtSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & Space(28)))
            viewSearchButton = Me.__BuildControlViewButton()
            parser.AddParsedSubObject(viewSearchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & Space(28)))
            loadButton = Me.__BuildControlbtnLoadIngredients()
            parser.AddParsedSubObject(loadButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(24) & "</div>" & vbCrLf & Space(20) & "</div>" & vbCrLf & vbCrLf & Space(20)))
            gracePeriodHidden = Me.__BuildControlhdnGracePeriod()
            parser.AddParsedSubObject(gracePeriodHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(20) & "<div id=""divDisplayHead"" style=""display: none;"">" & vbCrLf & Space(24)))
            displayDiv = Me.__BuildControldivDisplay()
            parser.AddParsedSubObject(displayDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & Space(20) & "</div>" & vbCrLf & vbCrLf & Space(16)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
            ctrl.ID = "UpdatePanel1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            Dim scriptManagerControl As ScriptManager
            Dim loadMessage As UpdateProgress
            Dim decimalCountHidden As HtmlInputHidden
            Dim outletLabel As HtmlGenericControl
            Dim mainPanel As UpdatePanel
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(8)))
            scriptManagerControl = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManagerControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(8)))
            loadMessage = Me.__BuildControldivLoadMessage()
            parser.AddParsedSubObject(loadMessage)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30549, 595, True))
            decimalCountHidden = Me.__BuildControlhfDecimalCount()
            parser.AddParsedSubObject(decimalCountHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & Space(12) & "<div class=""UserName"" style=""border-radius: 10px; display: none; color: black; width: 11%; cursor: pointer; background-color: rgb(224, 224, 224);"">" & vbCrLf & Space(16) & "Outlet:" & vbCrLf & Space(12)))
            outletLabel = Me.__BuildControlSpnOutLte()
            parser.AddParsedSubObject(outletLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(12) & "</div>" & vbCrLf & Space(12)))
            mainPanel = Me.__BuildControlUpdatePanel1()
            parser.AddParsedSubObject(mainPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(8) & "</div>" & vbCrLf & Space(8) & "<!--SummaryDiv""-->" & vbCrLf & Space(4)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As cssd_kitproduction_aspx)
            Me.InitializeCulture()
            Dim headControl As HtmlHead
            Dim formControl As HtmlForm
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            headControl = Me.__BuildControl__control2()
            parser.AddParsedSubObject(headControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & Space(4)))
            formControl = Me.__BuildControlform1()
            parser.AddParsedSubObject(formControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 21050988
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
