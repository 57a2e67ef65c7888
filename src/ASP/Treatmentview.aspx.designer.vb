Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class pp_treatmentview_aspx
        Inherits Global.PP_Treatmentview
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/PP/Treatmentview.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/PP/Treatmentview.aspx"
                dependencies(1) = "~/PP/Treatmentview.aspx.vb"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlMeta
            Dim meta As New HtmlMeta()
            CType(meta, IAttributeAccessor).SetAttribute("http-equiv", "Content-Type")
            meta.Content = "text/html; charset=utf-8"
            Return meta
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl("|| Patient Portal ||"))
            Return title
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "css/inner_css.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "css/responsive.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSS/buttons.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlMeta
            Dim meta As New HtmlMeta()
            meta.Name = "viewport"
            meta.Content = "width=device-width, initial-scale=1"
            Return meta
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSS/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim contentTypeMeta As HtmlMeta = __BuildControl__control3()
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(contentTypeMeta)
            Dim title As HtmlTitle = __BuildControl__control4()
            parser.AddParsedSubObject(title)
            Dim innerCss As HtmlLink = __BuildControl__control5()
            parser.AddParsedSubObject(innerCss)
            Dim responsiveCss As HtmlLink = __BuildControl__control6()
            parser.AddParsedSubObject(responsiveCss)
            Dim buttonsCss As HtmlLink = __BuildControl__control7()
            parser.AddParsedSubObject(buttonsCss)
            Dim viewportMeta As HtmlMeta = __BuildControl__control8()
            parser.AddParsedSubObject(viewportMeta)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/jquery-1.9.0.js""></script>" & vbCrLf & "    <script src=""js/jquery-ui-1.10.0.custom.js"" type=""text/javascript""></script>" & vbCrLf & "    "))
            Dim jqueryUiCss As HtmlLink = __BuildControl__control9()
            parser.AddParsedSubObject(jqueryUiCss)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 1395, True))
            Return head
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As New ScriptManager()
            ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl("                    " & vbCrLf & "            <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                Loading..." & vbCrLf & "            </div>               " & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgress1() As UpdateProgress
            Dim progress As New UpdateProgress()
            UpdateProgress1 = progress
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            progress.ID = "UpdateProgress1"
            progress.AssociatedUpdatePanelID = "UpdatePanel1"
            Return progress
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbHospital() As DropDownList
            Dim list As New DropDownList()
            cmbHospital = list
            list.ApplyStyleSheetSkin(Me)
            list.ID = "cmbHospital"
            CType(list, IAttributeAccessor).SetAttribute("class", "input_option")
            list.AutoPostBack = True
            Return list
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivHospital() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            divHospital = div
            div.TemplateControl = Me
            CType(div, IAttributeAccessor).SetAttribute("class", "option_box")
            div.ID = "divHospital"
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <p>" & vbCrLf & "                        Hospital</p>" & vbCrLf & "                    "))
            Dim hospitalList As DropDownList = __BuildControlcmbHospital()
            parser.AddParsedSubObject(hospitalList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbPatient() As DropDownList
            Dim list As New DropDownList()
            cmbPatient = list
            list.TemplateControl = Me
            list.ApplyStyleSheetSkin(Me)
            list.ID = "cmbPatient"
            CType(list, IAttributeAccessor).SetAttribute("class", "input_option")
            list.AutoPostBack = True
            Return list
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbDoctor() As DropDownList
            Dim list As New DropDownList()
            cmbDoctor = list
            list.TemplateControl = Me
            list.ApplyStyleSheetSkin(Me)
            list.ID = "cmbDoctor"
            CType(list, IAttributeAccessor).SetAttribute("class", "input_option")
            list.AutoPostBack = True
            Return list
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidbmslno() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidbmslno = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidbmslno"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidbmno() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidbmno = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidbmno"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidbmddt() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidbmddt = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidbmddt"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidptname() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidptname = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidptname"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivNoData() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            divNoData = div
            div.TemplateControl = Me
            div.ID = "divNoData"
            CType(div, IAttributeAccessor).SetAttribute("style", "text-align: center;font-size: 16px;color: gray;")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl("No consultation found !"))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     " & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(3, 2)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                     <div class=""ViewCard"">" & vbCrLf & "                            " & vbCrLf & "                             <div class=""Item"">" & vbCrLf & "                                <div class=""ItemLabel"">" & vbCrLf & "                                    Doctor" & vbCrLf & "                                </div>" & vbCrLf & "                                <div class=""ItemValue"">" & vbCrLf & "                                    ")
            literal.SetStaticString(1, vbCrLf & "                                </div>" & vbCrLf & "                            </div>" & vbCrLf & "                            <div class=""Item"">" & vbCrLf & "                                <div class=""ItemLabel"">" & vbCrLf & "                                    Patient ID" & vbCrLf & "                                </div>" & vbCrLf & "                                <div class=""ItemValue"">" & vbCrLf & "                                     ")
            literal.SetStaticString(2, vbCrLf & "                                 ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control14
            Return literal
        End Function

        Public Sub __DataBind__control14(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("DOC_NAME"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(Container.DataItem("PATIENTNO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidPtno"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control15
            Return hidden
        End Function

        Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PATIENTNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidvisitslno"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control16
            Return hidden
        End Function

        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("VISITSLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidOpnKey"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control17
            Return hidden
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("OPN_KEY"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hiddocode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control18
            Return hidden
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("DOCODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                </div>" & vbCrLf & "                            </div>" & vbCrLf & "                          <div class=""Item"">" & vbCrLf & "                                <div class=""ItemLabel"">" & vbCrLf & "                                    Patient Name" & vbCrLf & "                                </div>" & vbCrLf & "                                <div class=""ItemValue"">" & vbCrLf & "                                    ")
            literal.SetStaticString(1, vbCrLf & "                                     ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control19
            Return literal
        End Function

        Public Sub __DataBind__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("PTC_PTNAME"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidptname"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control20
            Return hidden
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PTC_PTNAME"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                </div>" & vbCrLf & "                            </div>" & vbCrLf & "                           " & vbCrLf & "                           <div class=""Item"">" & vbCrLf & "                                <div class=""ItemLabel"">" & vbCrLf & "                                    Visit Date" & vbCrLf & "                                </div>" & vbCrLf & "                                <div class=""ItemValue"">" & vbCrLf & "                                    ")
            literal.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control21
            Return literal
        End Function

        Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(DataBinder.Eval(Container.DataItem, "VISITDATE", "{0:dd/MM/yyyy}"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidVisitDate"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control22
            Return hidden
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(DataBinder.Eval(Container.DataItem, "VISITDATE", "{0:dd/MM/yyyy}"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, "                                " & vbCrLf & "                                </div>" & vbCrLf & "                            </div>" & vbCrLf & "                            <div class=""Item"">" & vbCrLf & "                                <div class=""ItemLabel"">" & vbCrLf & "                                    Hospital" & vbCrLf & "                                </div>" & vbCrLf & "                                <div class=""ItemValue"">" & vbCrLf & "                                    ")
            literal.SetStaticString(1, vbCrLf & "                                </div>" & vbCrLf & "                            </div>" & vbCrLf & "                            " & vbCrLf & "                            <div class=""CardFooter"">&nbsp;" & vbCrLf & "                                <input type=""button"" id=""btnpay"" style=""float:right;"" class=""ActionButton"" onclick=""ViewTreatment(this);"" value=""View""/>" & vbCrLf & "                            </div>" & vbCrLf & "                        </div>  " & vbCrLf & "                       " & vbCrLf & "                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control23
            Return literal
        End Function

        Public Sub __DataBind__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("MHC_DESC"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim doctorLiteral As DataBoundLiteralControl = __BuildControl__control14()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(doctorLiteral)
            Dim patientNoHidden As HtmlInputHidden = __BuildControl__control15()
            parser.AddParsedSubObject(patientNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim visitSlnoHidden As HtmlInputHidden = __BuildControl__control16()
            parser.AddParsedSubObject(visitSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim opnKeyHidden As HtmlInputHidden = __BuildControl__control17()
            parser.AddParsedSubObject(opnKeyHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim doctorCodeHidden As HtmlInputHidden = __BuildControl__control18()
            parser.AddParsedSubObject(doctorCodeHidden)
            Dim patientNameLiteral As DataBoundLiteralControl = __BuildControl__control19()
            parser.AddParsedSubObject(patientNameLiteral)
            Dim patientNameHidden As HtmlInputHidden = __BuildControl__control20()
            parser.AddParsedSubObject(patientNameHidden)
            Dim visitDateLiteral As DataBoundLiteralControl = __BuildControl__control21()
            parser.AddParsedSubObject(visitDateLiteral)
            Dim visitDateHidden As HtmlInputHidden = __BuildControl__control22()
            parser.AddParsedSubObject(visitDateHidden)
            Dim hospitalLiteral As DataBoundLiteralControl = __BuildControl__control23()
            parser.AddParsedSubObject(hospitalLiteral)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptList() As Repeater
            Dim list As New Repeater()
            rptList = list
            list.TemplateControl = Me
            list.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12))
            list.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control13))
            list.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control24))
            list.ID = "rptList"
            Return list
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnbind() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnbind = button
            button.TemplateControl = Me
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btnbind"
            button.Value = "binddata"
            CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnpreview() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnpreview = button
            button.TemplateControl = Me
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btnpreview"
            button.Value = "Preview"
            CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivMessage() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            divMessage = div
            div.TemplateControl = Me
            div.ID = "divMessage"
            CType(div, IAttributeAccessor).SetAttribute("style", "color: red; margin-top: 7px; display: none; margin: 10px;" & vbCrLf & "                    font-weight: bold;")
            CType(div, IAttributeAccessor).SetAttribute("class", "divMessage")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""content_box"">" & vbCrLf & "                <h2>" & vbCrLf & "                    Consultation History</h2>" & vbCrLf & "                "))
            Dim hospitalDiv As HtmlGenericControl = __BuildControldivHospital()
            parser.AddParsedSubObject(hospitalDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""option_box"">" & vbCrLf & "                    <p>" & vbCrLf & "                        Patient</p>" & vbCrLf & "                    "))
            Dim patientList As DropDownList = __BuildControlcmbPatient()
            parser.AddParsedSubObject(patientList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div class=""option_box"">" & vbCrLf & "                    <p>" & vbCrLf & "                        Doctor</p>" & vbCrLf & "                    "))
            Dim doctorList As DropDownList = __BuildControlcmbDoctor()
            parser.AddParsedSubObject(doctorList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div class=""clear"">" & vbCrLf & "                </div>" & vbCrLf & "                <br />" & vbCrLf & "                <div class=""clear"" style="""">" & vbCrLf & "                </div>" & vbCrLf & "                <br />" & vbCrLf & "                "))
            Dim bmSlnoHidden As HtmlInputHidden = __BuildControlhidbmslno()
            parser.AddParsedSubObject(bmSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim bmNoHidden As HtmlInputHidden = __BuildControlhidbmno()
            parser.AddParsedSubObject(bmNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim bmDateHidden As HtmlInputHidden = __BuildControlhidbmddt()
            parser.AddParsedSubObject(bmDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim patientNameHidden As HtmlInputHidden = __BuildControlhidptname()
            parser.AddParsedSubObject(patientNameHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""CardContainer"">" & vbCrLf & "                "))
            Dim noDataDiv As HtmlGenericControl = __BuildControldivNoData()
            parser.AddParsedSubObject(noDataDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim listRepeater As Repeater = __BuildControlrptList()
            parser.AddParsedSubObject(listRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div>" & vbCrLf & "                <br />" & vbCrLf & "                <div class=""clear"" style="""">" & vbCrLf & "                </div>" & vbCrLf & "                "))
            Dim bindButton As HtmlInputButton = __BuildControlbtnbind()
            parser.AddParsedSubObject(bindButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim previewButton As HtmlInputButton = __BuildControlbtnpreview()
            parser.AddParsedSubObject(previewButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  <div class=""clear"">" & vbCrLf & "                </div>" & vbCrLf & "                "))
            Dim messageDiv As HtmlGenericControl = __BuildControldivMessage()
            parser.AddParsedSubObject(messageDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel1 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
            panel.ID = "UpdatePanel1"
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            form1 = form
            form.ID = "form1"
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim manager As ScriptManager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim progress As UpdateProgress = __BuildControlUpdateProgress1()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim panel As UpdatePanel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return form
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pp_treatmentview_aspx)
            InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim head As HtmlHead = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim form As HtmlForm = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -673010336
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
