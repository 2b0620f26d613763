Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Drawing
Imports System.Globalization

Namespace ASP
    ''' <summary>
    ''' Page class for ~/EMR/DrugScheduleStatusView.aspx. It builds and renders the control tree and
    ''' declares no event handlers of its own.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class emr_drugschedulestatusview_aspx
        Inherits Global.EMR_InvestigationStatusView

        ''' <summary>
        ''' Shared fields belong to the page type, so every request of this page shares them;
        ''' __initialized lets the constructor fill the other two only while it is still False.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's string resource. FrameworkInitialize hands it to
        ''' SetStringResourcePointer, and every resource slice read while building or rendering is
        ''' taken from it by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Holds the wrapped dependency list that New builds once. FrameworkInitialize passes it to
        ''' AddWrappedFileDependencies on each instance.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' The constructor sets the virtual path and the script timeout on every instance. It fills
        ''' the shared resource and dependency fields only while the shared flag is still False.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            ' The path is set on each instance, before FrameworkInitialize builds the tree, so
            ' anything resolved against the page path during building or rendering sees ~/EMR/.
            Me.AppRelativeVirtualPath = "~/EMR/DrugScheduleStatusView.aspx"
            ' The first instance fills the shared fields once, and every later request of this
            ' page type reuses them.
            If Not __initialized Then
                ' Every CreateResourceBasedLiteralControl and WriteUTF8ResourceString call later
                ' slices this resource, and the last of those slices ends at offset 27304.
                __stringResource = Me.ReadStringResource()
                ' New String(1) {} gives the upper bound, not the length, so this array has two
                ' slots, for the .aspx path and the .vb path.
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/EMR/DrugScheduleStatusView.aspx"
                dependencies(1) = "~/EMR/DrugScheduleStatusView.aspx.vb"
                ' The wrapped list is kept in a shared field, so each later instance reuses it
                ' instead of rebuilding it.
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                ' The flag turns True only after both shared fields above hold their values.
                __initialized = True
            End If
            ' ScriptTimeout is in seconds, so 30000000 seconds is about 347 days. It is set again
            ' on every page instance.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' With False, Page_Load-style methods are not wired up by name. Handlers must be attached
        ''' with Handles or AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Each __BuildControl method creates one control, stores it in the matching page member
        ''' where there is one, sets its properties and returns it for the caller to place in the
        ''' tree.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            ' Assigning ScriptManager1 here means any code that reads that member later in the
            ' request gets this same instance.
            ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        ''' <summary>
        ''' This runs each time the progress template is instantiated, adding one static literal,
        ''' the "Working...Please Wait..." box, to the container it is handed.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                    Working...Please Wait..." & vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlupdateProgress1() As UpdateProgress
            ' No AssociatedUpdatePanelID is set, so the progress template shows during any partial
            ' postback on the page.
            Dim ctrl As UpdateProgress = New UpdateProgress()
            updateProgress1 = ctrl
            ' The template only wraps a delegate to __BuildControl__control2, so the progress
            ' content is built when UpdateProgress instantiates the template, not in this method.
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
            ctrl.ID = "updateProgress1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPatientID() As HtmlInputText
            ' HtmlInputText is a server control, so on postback the posted text is read back into
            ' Value.
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtPatientID = ctrl
            ctrl.Name = "txtPatientID"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtPatientID"
            ' MaxLength is enforced only by the browser, here and at 60 on txtPatientName. A
            ' posted value can still be longer.
            ctrl.MaxLength = 10
            ' The box takes 65% of its table cell. The surrounding cell markup comes from the
            ' first resource slice added in __BuildControldivPatSearch.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 65%")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Patient ID")
            ' Only the patient ID box turns autocomplete off; txtPatientName leaves the browser's
            ' default behaviour.
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPatientName() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtPatientName = ctrl
            ctrl.Name = "txtPatientName"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtPatientName"
            ' The name box fills 92% of the 19%-wide cell opened by the literal that precedes it
            ' in __BuildControldivPatSearch.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 92%;")
            ctrl.MaxLength = 60
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Patient Name")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As ListItem
            Dim item As ListItem = New ListItem()
            ' The server sees only these values: "0" All, "1" Pending, "2" Completed and "3"
            ' Rejected. Their order here is the order of the list.
            item.Value = "0"
            item.Text = "All"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As ListItem
            Dim item As ListItem = New ListItem()
            ' Pending is the initial selection, so the list shows and posts "1" until the user
            ' changes it.
            item.Selected = True
            item.Value = "1"
            item.Text = "Pending"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "2"
            item.Text = "Completed"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "3"
            item.Text = "Rejected"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbStatus() As HtmlSelect
            ' The four ListItems go in as All, Pending, Completed, Rejected. AddParsedSubObject on
            ' an HtmlSelect places ListItems into Items, so the option order follows the order of
            ' these calls.
            Dim ctrl As HtmlSelect = New HtmlSelect()
            cmbStatus = ctrl
            ctrl.Name = "cmbStatus"
            ctrl.ID = "cmbStatus"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 72%;")
            Dim allItem As ListItem = __BuildControl__control4()
            Dim pendingItem, completedItem, rejectedItem As ListItem
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(allItem)
            pendingItem = __BuildControl__control5()
            parser.AddParsedSubObject(pendingItem)
            completedItem = __BuildControl__control6()
            parser.AddParsedSubObject(completedItem)
            rejectedItem = __BuildControl__control7()
            parser.AddParsedSubObject(rejectedItem)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkDate() As HtmlInputCheckBox
            ' A browser posts a checkbox only when it is ticked, so on postback Checked reads
            ' False whenever the box is clear.
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            chkDate = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-bottom: 5px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDateFrom() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtDateFrom = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.Name = "txtDateFrom"
            ctrl.ID = "txtDateFrom"
            ' The DD/MM/YYYY placeholder matches the text __Render__control1 writes for today's
            ' date whenever the culture's date separator is "/".
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70px;")
            ' Browsers do not submit disabled inputs. While txtDateFrom and txtDateTo stay
            ' disabled, the server receives no value for them.
            ctrl.Disabled = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDateTo() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtDateTo = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.Name = "txtDateTo"
            ctrl.ID = "txtDateTo"
            ' txtDateTo starts disabled just like txtDateFrom, so the rule on unsubmitted values
            ' holds for both boxes.
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidFromDate() As HtmlInputHidden
            ' Hidden inputs are submitted even while the visible date boxes are disabled.
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ' No Value is set here, so the field starts empty and carries back only what the
            ' posted form holds.
            hidFromDate = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFromDate"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidToDate() As HtmlInputHidden
            ' This field mirrors hidFromDate and sits beside txtDateTo in the same cell.
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidToDate = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidToDate"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As Button
            Dim ctrl As Button = New Button()
            btnSearch = ctrl
            ' The skin is applied before ID and the other properties. Any setting made below
            ' overrides the same setting from the page's style-sheet theme.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnSearch"
            ' Access key R matches the "[Alt+R]" in the button text, so change the two together.
            ctrl.AccessKey = "R"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; margin-bottom: 2px; height: 30px; margin-left: 5px; font-size: 12px;")
            ctrl.Text = "Search[Alt+R]"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivPatSearch() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divPatSearch = ctrl
            ' This div is built inside a template, so TemplateControl points it at the page for
            ' lookups such as URL resolution.
            ctrl.TemplateControl = Me
            ctrl.ID = "divPatSearch"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: block; background-color: rgb(240,240,240); padding: 3px; width: 100%; box-sizing: border-box")
            Dim patientIdText, patientNameText As HtmlInputText
            Dim statusSelect As HtmlSelect
            Dim dateCheck As HtmlInputCheckBox
            Dim dateFromText, dateToText As HtmlInputText
            Dim fromDateHidden, toDateHidden As HtmlInputHidden
            Dim searchButton As Button
            Dim parser As IParserAccessor = ctrl
            ' The slices in this div start at offset 0; this first one supplies the 601 units of
            ' markup that precede the patient ID box.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 601, True))
            patientIdText = __BuildControltxtPatientID()
            parser.AddParsedSubObject(patientIdText)
            ' This literal closes the patient ID cell and opens the 19%-wide cell that holds
            ' txtPatientName.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 19%;"">" & vbCrLf & "                                                        "))
            patientNameText = __BuildControltxtPatientName()
            parser.AddParsedSubObject(patientNameText)
            ' The markup between the name box and the status list comes from the resource rather
            ' than from an inline literal.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(601, 390, True))
            statusSelect = __BuildControlcmbStatus()
            parser.AddParsedSubObject(statusSelect)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(991, 401, True))
            ' The checkbox sits ahead of the From and To boxes in the same cell, so it renders to
            ' their left.
            dateCheck = __BuildControlchkDate()
            parser.AddParsedSubObject(dateCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        From&nbsp&nbsp &nbsp;"))
            dateFromText = __BuildControltxtDateFrom()
            parser.AddParsedSubObject(dateFromText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        To&nbsp&nbsp &nbsp;"))
            dateToText = __BuildControltxtDateTo()
            parser.AddParsedSubObject(dateToText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            ' The hidden date fields follow the visible ones inside the same cell and are posted
            ' with the rest of the form.
            fromDateHidden = __BuildControlhidFromDate()
            parser.AddParsedSubObject(fromDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            toDateHidden = __BuildControlhidToDate()
            parser.AddParsedSubObject(toDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & vbCrLf & "                                                    <td style=""width: 18%"">" & vbCrLf & "                                                        "))
            searchButton = __BuildControlbtnSearch()
            parser.AddParsedSubObject(searchButton)
            ' This slice, the last thing added to the div, follows the search button.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1392, 604, True))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim searchDiv As HtmlGenericControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            searchDiv = __BuildControldivPatSearch()
            parser.AddParsedSubObject(searchDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As AsyncPostBackTrigger
            Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ' ControlID must keep matching btnSearch's ID. Both panels register this same trigger,
            ' so one click refreshes the search panel and the results panel in a single partial
            ' postback.
            trigger.ControlID = "btnSearch"
            ' EventName must name an event that the control given by ControlID actually raises;
            ' for the Button that is Click.
            trigger.EventName = "Click"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim trigger As AsyncPostBackTrigger = __BuildControl__control9()
            __ctrl.Add(trigger)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            UpdatePanel1 = ctrl
            ' divPatSearch and all its inputs are created when the panel instantiates this
            ' template, not in this method.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control3))
            ctrl.ID = "UpdatePanel1"
            ' The trigger goes into this panel's own collection, separate from the one updPanel1
            ' fills.
            __BuildControl__control8(ctrl.Triggers)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As TableItemStyle)
            ' AlternatingRowStyle gets "even" and RowStyle gets "odd". With zero-based rows, the
            ' first data row (index 0) renders as odd, the second as even and the third as odd
            ' again.
            __ctrl.CssClass = "even"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "odd"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As PagerSettings)
            ' Pager settings and pager style take effect only when paging is on. grdResults sets
            ' AllowPaging to False, so no pager row renders while that holds.
            __ctrl.Mode = PagerButtons.NumericFirstLast
            __ctrl.FirstPageText = "First"
            __ctrl.NextPageText = "Next"
            __ctrl.PreviousPageText = "Prev."
            __ctrl.LastPageText = "Last"
            __ctrl.Position = PagerPosition.TopAndBottom
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "pgr"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As TableItemStyle)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As Label
            ' This label lives in an ItemTemplate, so one copy is built per data row, each under
            ' its own GridViewRow naming container; that keeps the repeated lblSlno ID unique.
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblSlno"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding-left:5px")
            ctrl.Width = New Unit(39.0R, UnitType.Pixel)
            ' No Text is set here, because the DataBinding handler fills it per row.
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control19
            Return ctrl
        End Function

        ''' <summary>
        ''' This handler is attached with AddHandler when the label is built and runs once per bound
        ''' row.
        ''' </summary>
        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As Label = CType(sender, Label)
            ' Inside a GridView ItemTemplate the BindingContainer is the GridViewRow, which
            ' implements IDataItemContainer. The cast would throw in a container that does not
            ' implement it.
            container = CType(target.BindingContainer, IDataItemContainer)
            ' DataItemIndex is zero-based, so the first row shows 1. With paging off, it is the
            ' row's position in the whole result.
            target.Text = Convert.ToString(container.DataItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As HtmlInputHidden
            ' Each hidden input below copies one column of the current row into its value and
            ' renders once per grid row beside the serial number.
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPatientNo"
            ' As with the label, the value is set only when the row is data-bound, never in this
            ' method.
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control20
            Return ctrl
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            ' Me.Eval reads from the row currently being bound. Convert.ToString turns DBNull into
            ' an empty string, so a null column leaves the hidden value empty.
            target.Value = Convert.ToString(Me.Eval("pt_no"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnIPNo"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control21
            Return ctrl
        End Function

        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            ' Eval resolves the name through DataBinder and throws when the row's data item has no
            ' column or property of that name, so every name bound here must exist in the result
            ' set.
            target.Value = Convert.ToString(Me.Eval("ip_no"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPatName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control22
            Return ctrl
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            ' The Patient Name BoundField shows the same PatientName column, so each row's hidden
            ' value matches its visible cell.
            target.Value = Convert.ToString(Me.Eval("PatientName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnAge"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control23
            Return ctrl
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            ' A DBNull age turns into an empty hidden value, the same as for the other bound
            ' columns.
            target.Value = Convert.ToString(Me.Eval("Age"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnGender"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control24
            Return ctrl
        End Function

        Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            target.Value = Convert.ToString(Me.Eval("Gender"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "Hidden1"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control25
            Return ctrl
        End Function

        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            ' This handler reads the same Gender column as hdnGender, so each row's Hidden1 and
            ' hdnGender carry equal values.
            target.Value = Convert.ToString(Me.Eval("Gender"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As Control)
            Dim serialLabel As Label
            Dim patientNoHidden, ipNoHidden, patientNameHidden, ageHidden, genderHidden, extraHidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            serialLabel = __BuildControl__control19()
            parser.AddParsedSubObject(serialLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            patientNoHidden = __BuildControl__control20()
            parser.AddParsedSubObject(patientNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ipNoHidden = __BuildControl__control21()
            parser.AddParsedSubObject(ipNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            patientNameHidden = __BuildControl__control22()
            parser.AddParsedSubObject(patientNameHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            " & vbCrLf & "                                                            "))
            ageHidden = __BuildControl__control23()
            parser.AddParsedSubObject(ageHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            genderHidden = __BuildControl__control24()
            parser.AddParsedSubObject(genderHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            extraHidden = __BuildControl__control25()
            parser.AddParsedSubObject(extraHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As TemplateField
            ' The serial column comes first and carries the "Sl#" header.
            Dim field As TemplateField = New TemplateField()
            ' No extraction method is passed, so this template binds one way only. Values posted
            ' back from these hidden fields are not read into the data item.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control18), Nothing)
            ' Column widths are percentages of the grid, which is itself set to 100% of its
            ' scrolling box.
            field.ItemStyle.Width = New Unit(4.0R, UnitType.Percentage)
            field.HeaderText = "Sl#"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As BoundField
            ' A BoundField writes the named column as cell text. With HtmlEncode at its default of
            ' True, the value is HTML-encoded before it is written.
            Dim field As BoundField = New BoundField()
            field.DataField = "PT_NO"
            field.HeaderText = "Patient ID"
            field.ItemStyle.Width = New Unit(10.0R, UnitType.Percentage)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "PatientName"
            field.HeaderText = "Patient Name"
            field.ItemStyle.Width = New Unit(20.0R, UnitType.Percentage)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "Age"
            field.HeaderText = "Age"
            field.ItemStyle.Width = New Unit(9.0R, UnitType.Percentage)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "Gender"
            field.HeaderText = "Gender"
            field.ItemStyle.Width = New Unit(10.0R, UnitType.Percentage)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "RMC_DESC"
            ' The RMC_DESC column is what appears under the Room header.
            field.HeaderText = "Room"
            field.ItemStyle.Width = New Unit(10.0R, UnitType.Percentage)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "BDC_NO"
            field.HeaderText = "Bed No"
            field.ItemStyle.Width = New Unit(7.0R, UnitType.Percentage)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "doc_name"
            field.HeaderText = "Doctor"
            field.ItemStyle.Width = New Unit(20.0R, UnitType.Percentage)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "AdmitDate"
            ' The format below applies only when the column holds a DateTime; a text column passes
            ' through String.Format unchanged and shows as stored.
            field.HeaderText = "Admit Date"
            field.ItemStyle.Width = New Unit(10.0R, UnitType.Percentage)
            ' The "/" here is also the current culture's date separator, as with the dates written
            ' during rendering.
            field.DataFormatString = "{0:dd/MM/yyyy}"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As DataControlFieldCollection)
            ' Column widths add up to 100%: 4+10+20+9+10+10+7+20+10. Widening one column means
            ' narrowing another.
            Dim serialField As TemplateField = __BuildControl__control17()
            ' Columns are added in display order, so the order of these Add calls fixes the
            ' left-to-right order on screen.
            __ctrl.Add(serialField)
            Dim patientIdField As BoundField = __BuildControl__control26()
            __ctrl.Add(patientIdField)
            Dim patientNameField As BoundField = __BuildControl__control27()
            __ctrl.Add(patientNameField)
            Dim ageField As BoundField = __BuildControl__control28()
            __ctrl.Add(ageField)
            Dim genderField As BoundField = __BuildControl__control29()
            __ctrl.Add(genderField)
            Dim roomField As BoundField = __BuildControl__control30()
            __ctrl.Add(roomField)
            Dim bedField As BoundField = __BuildControl__control31()
            __ctrl.Add(bedField)
            Dim doctorField As BoundField = __BuildControl__control32()
            __ctrl.Add(doctorField)
            Dim admitDateField As BoundField = __BuildControl__control33()
            __ctrl.Add(admitDateField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlgrdResults() As GridView
            ' The skin goes on first, then the settings, styles and columns. With
            ' AutoGenerateColumns off, the columns added at the end are the only ones the grid
            ' has.
            Dim ctrl As GridView = New GridView()
            grdResults = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "grdResults"
            ' The grid gets two CSS classes through one CssClass string, separated by a space.
            ctrl.CssClass = "CommonTable dataTable"
            ' Only the fields added in __BuildControl__control16 are shown, and any other columns
            ' in the data source are ignored.
            ctrl.AutoGenerateColumns = False
            ' CellSpacing 0 with CellPadding 4 leaves no gap between cells but 4 pixels of space
            ' inside each one.
            ctrl.CellSpacing = 0
            ctrl.SortedAscendingCellStyle.BorderColor = Color.Black
            ctrl.CellPadding = 4
            ' With paging off, every bound row renders at once and PageSize 9 has no effect; it
            ' matters only if AllowPaging becomes True.
            ctrl.AllowPaging = False
            ctrl.PageSize = 9
            ctrl.GridLines = GridLines.None
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100%")
            ctrl.ShowHeader = True
            ' This keeps the column headers visible when a search returns no rows.
            ctrl.ShowHeaderWhenEmpty = True
            ' Each style helper writes into the grid's own style object. The header style helper
            ' sets nothing, so the header keeps the skin's and the grid's defaults.
            __BuildControl__control11(ctrl.AlternatingRowStyle)
            __BuildControl__control12(ctrl.RowStyle)
            __BuildControl__control13(ctrl.PagerSettings)
            __BuildControl__control14(ctrl.PagerStyle)
            __BuildControl__control15(ctrl.HeaderStyle)
            __BuildControl__control16(ctrl.Columns)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivItemSelection() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divItemSelection = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divItemSelection"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
            ' The fixed 200px height with overflow auto makes a long result scroll inside the box
            ' instead of lengthening the page.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; margin-top: 0px; height: 200px; overflow: auto;")
            Dim resultsGrid As GridView
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    " & vbCrLf & "                                       " & vbCrLf & "                                            "))
            resultsGrid = __BuildControlgrdResults()
            parser.AddParsedSubObject(resultsGrid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        " & vbCrLf & "                                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim selectionDiv As HtmlGenericControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            selectionDiv = __BuildControldivItemSelection()
            parser.AddParsedSubObject(selectionDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As AsyncPostBackTrigger
            Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ' This mirrors the trigger on UpdatePanel1, and its ControlID must likewise keep
            ' matching btnSearch.
            trigger.ControlID = "btnSearch"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim trigger As AsyncPostBackTrigger = __BuildControl__control35()
            __ctrl.Add(trigger)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlupdPanel1() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            updPanel1 = ctrl
            ' divItemSelection and grdResults are created when updPanel1 instantiates this
            ' template.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            ctrl.ID = "updPanel1"
            __BuildControl__control34(ctrl.Triggers)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            form1 = ctrl
            ctrl.ID = "form1"
            Dim scriptManager As ScriptManager
            Dim progress As UpdateProgress
            Dim searchPanel, resultsPanel As UpdatePanel
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            scriptManager = __BuildControlScriptManager1()
            ' The ScriptManager is added ahead of both UpdatePanels, which need it earlier in the
            ' tree.
            parser.AddParsedSubObject(scriptManager)
            ' This markup goes out unchanged, so the browser resolves ../Img/PageLoader.gif
            ' against the request URL. From ~/EMR/DrugScheduleStatusView.aspx that is the Img
            ' folder at the application root.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""LoadingImage"" style=""display: none;z-index:100"">" & vbCrLf & "    <img src=""../Img/PageLoader.gif"" alt=""Loading...""  />" & vbCrLf & "     </div>" & vbCrLf & "   " & vbCrLf & "        "))
            progress = __BuildControlupdateProgress1()
            ' The progress control also follows the ScriptManager, which it likewise needs.
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1996, 546, True))
            searchPanel = __BuildControlUpdatePanel1()
            ' The search panel is added before the results panel, so it renders above it.
            parser.AddParsedSubObject(searchPanel)
            ' This literal closes the search row and opens the full-width row that holds the
            ' results panel.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    " & vbCrLf & "                    <tr>" & vbCrLf & "                        <td style=""width: 100%;"">" & vbCrLf & "                            "))
            resultsPanel = __BuildControlupdPanel1()
            parser.AddParsedSubObject(resultsPanel)
            ' The resource slices run end to end: 0+601=601, 601+390=991, 991+401=1392,
            ' 1392+604=1996, 1996+546=2542, and 2542+3215=5757 is where rendering picks up.
            ' Changing any markup text moves every later offset, so all offsets and lengths must
            ' change together.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2542, 3215, True))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As emr_drugschedulestatusview_aspx)
            ' InitializeCulture runs before any control is built, so a culture it sets applies to
            ' the whole tree.
            InitializeCulture()
            ' The whole form subtree is built before it is attached to the page.
            Dim form As HtmlForm = __BuildControlform1()
            Dim parser As IParserAccessor = __ctrl
            ' Attaching the form makes it a child of the page, so it takes part in the life cycle,
            ' view state and postback handling.
            parser.AddParsedSubObject(form)
            ' With a render delegate set, the page renders through __Render__control1 rather than
            ' its default child loop. Its markup and the form appear only where that method writes
            ' them.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
        End Sub

        ''' <summary>
        ''' Writes the whole response in one pass: resource slices and encoded request values in
        ''' order, then the form, then the closing body and html tags.
        ''' </summary>
        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            ' The markup around the form is written straight from the shared string resource. The
            ' slices continue 5757+1630=7387, 7387+350=7737, 7737+522=8259 and 8259+3655=11914,
            ' and end at 11914+15390=27304.
            Me.WriteUTF8ResourceString(__w, 5757, 1630, True)
            ' Query values are written inside single-quoted script string literals, so each one
            ' goes through JavaScriptStringEncode. A request value written without it could close
            ' the literal with a quote.
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("From")))
            Me.WriteUTF8ResourceString(__w, 7387, 350, True)
            ' The same From value is written a second time, encoded the same way.
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("From")))
            Me.WriteUTF8ResourceString(__w, 7737, 522, True)
            ' In a custom date format, "/" stands for the current culture's date separator. This
            ' text therefore matches the DD/MM/YYYY placeholder only when that separator is "/".
            __w.Write(DateTime.Today.ToString("dd/MM/yyyy"))
            ' The second date goes into a script line that starts with //, so the browser treats
            ' it as a comment.
            __w.Write("');" & vbCrLf & "            //$('#txtDateTo').val('")
            __w.Write(DateTime.Today.ToString("dd/MM/yyyy"))
            ' This slice runs up to the point where the From value is written a third time.
            Me.WriteUTF8ResourceString(__w, 8259, 3655, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("From")))
            ' When the request's From value is "RPT", the script builds an IPConsult.aspx address
            ' that carries over pt_no, Ipno, DoCode, AdmitDate, CvSlno and TrSlno from this
            ' request.
            __w.Write("' == ""RPT"") {" & vbCrLf & "                    var url = 'IPConsult.aspx?pt_no=' + '")
            ' Request(name) searches the query string, then form, cookies and server variables.
            ' When no source has the name it returns Nothing, and JavaScriptStringEncode turns
            ' that into an empty string, leaving an empty literal.
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("pt_no")))
            __w.Write("' + ""&Ipno="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Ipno")))
            __w.Write("' + ""&DoCode="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            __w.Write("' + ""&AdmitDate="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("AdmitDate")))
            __w.Write("' + ""&CvSlno="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("CvSlno")))
            __w.Write("' + ""&TrSlno="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("TrSlno")))
            ' The markup between the script values and the form comes from this last and longest
            ' slice.
            Me.WriteUTF8ResourceString(__w, 11914, 15390, True)
            ' The form is the only child added to the page in __BuildControlTree, so index 0 is
            ' the form. A control added to the page ahead of it would be rendered here instead.
            parameterContainer.Controls(0).RenderControl(__w)
            ' The closing tags are written straight after the form's output, ending the response.
            __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base call runs first, so the page's own framework setup is done before the tree
            ' is built onto it.
            MyBase.FrameworkInitialize()
            ' This must run before __BuildControlTree, because the resource-based literals built
            ' there read their text through this pointer.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            ' Registers the .aspx and .vb paths collected in New as this page's file dependencies.
            AddWrappedFileDependencies(__fileDependencies)
            ' This turns on request validation for form, query-string and cookie values at the
            ' moment they are read. The Request(...) reads during rendering then throw
            ' HttpRequestValidationException on values that look like markup.
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' This value is used in view-state checking. Changing it makes view state rendered
            ' earlier by this page fail validation on postback.
            Return 1343912143
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' ProcessRequest only passes the context to the base implementation, which drives the
            ' page life cycle, including FrameworkInitialize.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
