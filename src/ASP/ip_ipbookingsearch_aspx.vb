Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Page object for ~/IP/IPBookingSearch.aspx, built on IP_IPBookingSearch. FrameworkInitialize
    ''' calls __BuildControlTree, which nests the head and the form. The form holds a ScriptManager,
    ''' an UpdateProgress and a conditional UpdatePanel, and the panel holds the search boxes, the
    ''' two buttons and the results repeater. IRequiresSessionState makes ASP.NET load session state
    ''' for requests to this page.
    ''' </summary>
    Public Class ip_ipbookingsearch_aspx
        Inherits Global.IP_IPBookingSearch
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared by every instance of the page: it turns True once the first page object has
        ''' loaded the string resource and the file dependencies, so later instances reuse both.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' The page's static markup text as read by ReadStringResource.
        ''' CreateResourceBasedLiteralControl later cuts literals out of it by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object

        ''' <summary>
        ''' The wrapped list of the .aspx path and its .aspx.vb path, handed to
        ''' AddWrappedFileDependencies on every request.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' The path the page reports as its own; it is the same path listed first among the
            ' dependencies below.
            Me.AppRelativeVirtualPath = "~/IP/IPBookingSearch.aspx"
            If ip_ipbookingsearch_aspx.__initialized = False Then
                ip_ipbookingsearch_aspx.__stringResource = Me.ReadStringResource()
                ' Upper bound 1 gives two slots: the markup file and its code file.
                Dim dependencies(1) As String
                dependencies(0) = "~/IP/IPBookingSearch.aspx"
                dependencies(1) = "~/IP/IPBookingSearch.aspx.vb"
                ip_ipbookingsearch_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ip_ipbookingsearch_aspx.__initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                ' False turns off AutoEventWireup, so Page_Load-style methods are not bound by
                ' their names; page events reach only handlers that are attached explicitly.
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlMeta
            Dim ctrl As HtmlMeta = New HtmlMeta()
            ctrl.Content = "width=device-width, initial-scale=1.0, maximum-scale=1.0, user-scalable=0"
            ctrl.Name = "viewport"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlTitle
            Dim ctrl As HtmlTitle = New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("IP - Easy to Use Web EMR for your clinical requirements."))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ' HtmlLink has a property only for href, so rel is written out as a plain attribute
            ' through IAttributeAccessor.
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            ctrl.Href = "../Img/favicon.ico"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/FDStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/LaundryStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            ' The order of the AddParsedSubObject calls is the order the head renders in: meta,
            ' title, icon, three style sheets, and then resource markup placed between the last
            ' two links.
            Dim ctrl As HtmlHead = New HtmlHead("head")
            Dim metaCtrl As HtmlMeta = Me.__BuildControl__control3()
            Dim titleCtrl As HtmlTitle
            Dim iconLink, fdStyleLink, emrStyleLink, jqueryUiLink, laundryLink, paginationLink As HtmlLink
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(metaCtrl)
            titleCtrl = Me.__BuildControl__control4()
            parser.AddParsedSubObject(titleCtrl)
            iconLink = Me.__BuildControl__control5()
            parser.AddParsedSubObject(iconLink)
            fdStyleLink = Me.__BuildControl__control6()
            parser.AddParsedSubObject(fdStyleLink)
            emrStyleLink = Me.__BuildControl__control7()
            parser.AddParsedSubObject(emrStyleLink)
            jqueryUiLink = Me.__BuildControl__control8()
            parser.AddParsedSubObject(jqueryUiLink)
            ' The resource slices follow one another with no gaps. The first is 0 to 350, the next
            ' starts at 350 and runs 373 to 723, and the next runs 723+5030 = 5753, which is where
            ' the repeater header's slice starts. The chain continues through the content template
            ' and ends with the form's 9522+420 = 9942.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 350, True))
            laundryLink = Me.__BuildControl__control9()
            parser.AddParsedSubObject(laundryLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(350, 373, True))
            paginationLink = Me.__BuildControl__control10()
            parser.AddParsedSubObject(paginationLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(723, 5030, True))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManger1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            ' Assigning the page member before returning lets the page's own code reach the
            ' control by name; every builder below that sets a Me. member does the same.
            Me.ScriptManger1 = ctrl
            ctrl.ID = "ScriptManger1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""divLoadStatus"">" & vbCrLf & "                        Processing.. Please Wait...</div>" & vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgess1() As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            Me.UpdateProgess1 = ctrl
            ' The template builder calls __BuildControl__control11 whenever the template is
            ' instantiated. UpdateProgress shows that "Processing" markup while an asynchronous
            ' postback is running.
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            ctrl.ID = "UpdateProgess1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtPatientID() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtPatientID = ctrl
            ' Ties the input to this page, so relative URLs and template lookups resolve against
            ' it.
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.Name = "txtPatientID"
            ' The field posts under txtPatientID, which is the key PageTests sends for the patient
            ' number.
            ctrl.ID = "txtPatientID"
            CType(ctrl, IAttributeAccessor).SetAttribute("autofocusvalue", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Patient ID")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:94%;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtPatientName() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtPatientName = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.Name = "txtPatientName"
            ctrl.ID = "txtPatientName"
            ' Starts empty on every new request; a postback restores what was typed from the form
            ' data.
            ctrl.Value = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "3 characters are needed")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:94%;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtfrom() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtfrom = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtfrom"
            ' readonly is only an HTML attribute. The browser blocks typing, but the posted value
            ' is still read on the server, as PageTests shows by posting dates straight into
            ' txtfrom and txtto.
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "true")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtto() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtto = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtto"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "true")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlBtnShow() As Button
            Dim ctrl As Button = New Button()
            Me.BtnShow = ctrl
            ctrl.TemplateControl = Me
            ' Applies any theme skin for Button before the properties below are set, so these
            ' values win over the skin's.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "BtnShow"
            ctrl.CssClass = "NewButton"
            ' The access key R matches the [Alt+R] in the caption.
            ctrl.AccessKey = "R"
            ' PageTests posts this exact caption, spaces included, as BtnShow's value in order to
            ' raise the button's click.
            ctrl.Text = " Search[Alt+R] "
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:100px;")
            ctrl.ToolTip = "Search Details"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnClear() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnClear = ctrl
            ctrl.TemplateControl = Me
            ' A type="button" input does not submit the form by itself. PageTests raises the
            ' button's server click by posting __EVENTTARGET = btnClear instead.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnClear"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "C")
            ctrl.Value = " Clear[Alt+C]"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:100px;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The header's markup is the resource slice from 5753 to 5753+1780 = 7533.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5753, 1780, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As DataBoundLiteralControl
            ' The 14 static strings and 13 bound strings interleave: static 0, bound 0, static 1,
            ' and so on up to bound 12 and then static 13. For example, static 2, bound 2
            ' (SAC_ALIAS), static 3 "." and bound 3 (PTC_PTNAME) render a cell such as Mr.Alan
            ' Testwood.
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(14, 13)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    <tr>" & vbCrLf & "                                        " & vbCrLf & "                                        <td  style=""text-align:left;"">" & vbCrLf & "                                            ")
            ' The hidden hdnPtNo carries PT_NO a second time (bound 1). PageTests.RowOf finds a
            ' row by its value='...'.
            ctrl.SetStaticString(1, vbCrLf & "                                            <input type=""hidden"" id=""hdnPtNo"" value='")
            ctrl.SetStaticString(2, "' />" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td  style=""text-align:left;"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(3, ".")
            ctrl.SetStaticString(4, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td  style=""text-align:left;"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(5, vbCrLf & "                                             <input type=""hidden"" id=""dhnIpNo"" value='")
            ctrl.SetStaticString(6, "' />" & vbCrLf & "                                        </td>" & vbCrLf & "                                          <td  style=""text-align:left;"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(7, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td  style=""text-align:left;"">" & vbCrLf & "                                           Dr. ")
            ctrl.SetStaticString(8, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td  style=""text-align:left;"">" & vbCrLf & "                                            ")
            ' Bound 9 is written inside this open <td tag, so the red style lands on the status
            ' cell.
            ctrl.SetStaticString(9, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td    ")
            ctrl.SetStaticString(10, "' >" & vbCrLf & "                                            ")
            ctrl.SetStaticString(11, vbCrLf & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td  style=""text-align:left;"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(12, vbCrLf & "                                            <input type=""hidden"" id=""hdnIpSlNo"" value='")
            ctrl.SetStaticString(13, "' />" & vbCrLf & "                                        </td>" & vbCrLf & "                                      " & vbCrLf & "                                    </tr>" & vbCrLf & "                                ")
            ' Fills the bound slots from the row each time the repeater data-binds this item.
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control15
            Return ctrl
        End Function

        ''' <summary>
        ''' Reads columns from Container.DataItem by late binding. The names must therefore match
        ''' the upper-case quoted aliases that IPAdmissionBLL.IPSearchRoomBooking returns, or the
        ''' lookup fails for that row.
        ''' </summary>
        Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            ' BindingContainer is the RepeaterItem created for one data row.
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Row values are converted with the current culture and HTML-encoded before they join
            ' the markup. A DBNull becomes an empty string through Convert.ToString.
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("PT_NO"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("PT_NO"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("SAC_ALIAS"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(3, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("PTC_PTNAME"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(4, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("IPD_BOOKED"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(5, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("IP_NO"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(6, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("IPD_BOOKEDFOR"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(7, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("DOC_NAME"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(8, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("RTC_DESC"), CultureInfo.CurrentCulture)))
            ' Only status "C" gets the red bold style.
            target.SetDataBoundString(9, System.Convert.ToString(IIf(Container.DataItem("IPC_STATUS").ToString() = "C", "style='color:Red;font-weight:bold;'", ""), CultureInfo.CurrentCulture))
            ' Any status other than "B" reads as Cancelled. A status of "X" therefore shows
            ' Cancelled but without the red style above.
            target.SetDataBoundString(10, System.Convert.ToString(IIf(Container.DataItem("IPC_STATUS") = "B", "Booked", "Cancelled"), CultureInfo.CurrentCulture))
            ' "P" shows Patient, and any other value shows Bystander. These three slots take fixed
            ' texts, not row text.
            target.SetDataBoundString(11, System.Convert.ToString(IIf(Container.DataItem("IPC_OCCUPBY") = "P", "Patient", "Bystander"), CultureInfo.CurrentCulture))
            ' The booking's serial number goes into the hidden hdnIpSlNo of the last cell.
            target.SetDataBoundString(12, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("IP_SLNO"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As Control)
            ' Each RepeaterItem gets its own row literal, with its own DataBinding handler.
            Dim rowLiteral As DataBoundLiteralControl = Me.__BuildControl__control15()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowLiteral)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The footer closes the results table with </table>.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </table>" & vbCrLf & "                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlrptIpRomBook() As Repeater
            Dim ctrl As Repeater = New Repeater()
            Me.rptIpRomBook = ctrl
            ctrl.TemplateControl = Me
            ' The header and footer are instantiated once per binding, and the item template once
            ' per data row.
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control14))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control16))
            ctrl.ID = "rptIpRomBook"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim patientIdCtrl, patientNameCtrl, fromCtrl, toCtrl As HtmlInputText
            Dim showCtrl As Button
            Dim clearCtrl As HtmlInputButton
            Dim bookingRepeater As Repeater
            Dim parser As IParserAccessor = __ctrl
            ' The content template's literals are the resource slices from 7533 to 9522 (7533+738,
            ' 8271+459, 8730+385, 9115+407), placed around the inputs.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7533, 738, True))
            patientIdCtrl = Me.__BuildControltxtPatientID()
            parser.AddParsedSubObject(patientIdCtrl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8271, 459, True))
            patientNameCtrl = Me.__BuildControltxtPatientName()
            parser.AddParsedSubObject(patientNameCtrl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8730, 385, True))
            fromCtrl = Me.__BuildControltxtfrom()
            parser.AddParsedSubObject(fromCtrl)
            ' Literal markup between the From box and the To box, with the "To" label.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                          " & vbCrLf & "                             </td>" & vbCrLf & "                               <td>" & vbCrLf & "                         To" & vbCrLf & "                         </td >" & vbCrLf & "                           <td>" & vbCrLf & "                                 "))
            toCtrl = Me.__BuildControltxtto()
            parser.AddParsedSubObject(toCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                          " & vbCrLf & "                             </td>" & vbCrLf & "                                                  <td>" & vbCrLf & "                                            " & vbCrLf & "                                                     "))
            showCtrl = Me.__BuildControlBtnShow()
            parser.AddParsedSubObject(showCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                  " & vbCrLf & "                                                </td>" & vbCrLf & "                                                   <td>" & vbCrLf & "                                  "))
            clearCtrl = Me.__BuildControlbtnClear()
            parser.AddParsedSubObject(clearCtrl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9115, 407, True))
            bookingRepeater = Me.__BuildControlrptIpRomBook()
            parser.AddParsedSubObject(bookingRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     " & vbCrLf & "                         </div>" & vbCrLf & vbCrLf & vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = ctrl
            ' The panel's content is built by __BuildControl__control12 when the template is
            ' instantiated.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            ctrl.ID = "UpdatePanel1"
            ' Conditional: the panel re-renders in an asynchronous postback only when one of its
            ' child controls triggers it or Update is called.
            ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
            If TypeOf ctrl Is IAttributeAccessor Then CType(ctrl, IAttributeAccessor).SetAttribute("style", "height:100%;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            Dim scriptManagerCtrl As ScriptManager
            Dim progressCtrl As UpdateProgress
            Dim panelCtrl As UpdatePanel
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9522, 420, True))
            scriptManagerCtrl = Me.__BuildControlScriptManger1()
            ' The ScriptManager is added before the UpdateProgress and the UpdatePanel, because
            ' controls that need it must come after it in the page.
            parser.AddParsedSubObject(scriptManagerCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "            "))
            progressCtrl = Me.__BuildControlUpdateProgess1()
            parser.AddParsedSubObject(progressCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "            "))
            panelCtrl = Me.__BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panelCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As ip_ipbookingsearch_aspx)
            ' Culture is set before any control is built, so culture-dependent formatting during
            ' the build uses it.
            Me.InitializeCulture()
            Dim headCtrl As HtmlHead
            Dim formCtrl As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            headCtrl = Me.__BuildControl__control2()
            parser.AddParsedSubObject(headCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            formCtrl = Me.__BuildControlform1()
            parser.AddParsedSubObject(formCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The resource pointer must be set before __BuildControlTree, because its
            ' CreateResourceBasedLiteralControl calls read from this resource.
            Me.SetStringResourcePointer(ip_ipbookingsearch_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Registers the .aspx and .aspx.vb paths as dependencies of the page.
            Me.AddWrappedFileDependencies(ip_ipbookingsearch_aspx.__fileDependencies)
            ' Turns on request validation, so form and query values are checked for markup-like
            ' input when they are read.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' A fixed number, the same for every instance of this page type.
            Return -481255012
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace

Namespace __ASP
    Friend Class FastObjectFactory_app_web_ipbookingsearch_aspx_e82a4a1f

        Private Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Returns a new page object on each call; with the constructor private, this shared
        ''' function is the class's only use.
        ''' </summary>
        Public Shared Function Create_ASP_ip_ipbookingsearch_aspx() As Object
            Return New Global.ASP.ip_ipbookingsearch_aspx()
        End Function
    End Class
End Namespace
