' Builds and renders a page for reopening closed visits: a form holding a script manager, a
' progress message and an update panel. The panel holds a patient id box with a Show button, a
' photo, and labels for name, visit date and insurance. It also holds a grid of visits with Visit
' Closed and Reopen check boxes, plus several hidden inputs. FrameworkInitialize points the page
' at a shared string resource and then calls __BuildControlTree, which descends form1 →
' UpdatePanel1 → panel content → grid columns. Each builder creates one control, stores it in the
' matching field of OP_VisitReOpen and hands it to its parent, which adds it with
' AddParsedSubObject between literal markup. The three shared fields are filled on the first
' construction and reused by every later instance.
Namespace ASP

    ''' <summary>
    ''' Derives from OP_VisitReOpen, whose fields (ScriptManager1, txtpatientid, grdreopen and the
    ''' rest) are assigned here as each control is built, so base-class code works on the same
    ''' instances that render.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class op_visitreopen_aspx
        Inherits Global.OP_VisitReOpen

        ''' <summary>
        ''' Set once the shared resource and dependency fields below are filled; later constructions
        ''' skip that work.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Static page text that CreateResourceBasedLiteralControl and WriteUTF8ResourceString read
        ''' by offset and length; it is bound to each instance in FrameworkInitialize before any
        ''' control is built.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped dependency list for the page's markup and code files, attached to each instance
        ''' in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Returning False turns off the framework's automatic name-based wiring of Page_* handlers
        ''' for this page.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Runs per request; fills the shared fields only on the first construction and raises the
        ''' script timeout on every instance.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/OP/VisitReOpen.aspx"
            If Not op_visitreopen_aspx.__initialized Then
                op_visitreopen_aspx.__stringResource = Me.ReadStringResource()
                ' New String(1) has upper bound 1, so the array holds exactly the two paths
                ' listed; a change to either file invalidates this page class.
                op_visitreopen_aspx.__fileDependencies = Me.GetWrappedFileDependencies(New String(1) {"~/OP/VisitReOpen.aspx", "~/OP/VisitReOpen.aspx.vb"})
                op_visitreopen_aspx.__initialized = True
            End If
            ' ScriptTimeout is in seconds and is assigned on every construction, not only the
            ' first.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' The UpdatePanel and UpdateProgress below need a ScriptManager on the page that comes
        ''' before them, which is why __BuildControlform1 adds this one first.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As System.Web.UI.ScriptManager
            Dim manager As System.Web.UI.ScriptManager = New System.Web.UI.ScriptManager()
            Me.ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        ''' <summary>
        ''' Fills the progress template with a single static div; it runs each time the template is
        ''' instantiated.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As System.Web.UI.Control)
            Dim parserAccessor As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                <div class=""divLoadStatus"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        ''' <summary>
        ''' With no associated panel ID set, this progress control shows for any asynchronous
        ''' postback on the page, including those from UpdatePanel1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As System.Web.UI.UpdateProgress
            Dim updateProgress1 As System.Web.UI.UpdateProgress = New System.Web.UI.UpdateProgress()
            Me.divLoadMessage = updateProgress1
            updateProgress1.ProgressTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            updateProgress1.ID = "divLoadMessage"
            Return updateProgress1
        End Function

        ''' <summary>
        ''' Hidden input whose value round-trips with each postback; nothing here sets its value, so
        ''' it starts empty.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidOpnKey() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim htmlInputHidden1 As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hidOpnKey = htmlInputHidden1
            htmlInputHidden1.TemplateControl = Me
            CType(htmlInputHidden1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            htmlInputHidden1.ID = "hidOpnKey"
            Return htmlInputHidden1
        End Function

        ''' <summary>
        ''' Same round-tripping hidden input pattern as hidOpnKey, under the ID hidMode.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidMode() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim htmlInputHidden1 As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hidMode = htmlInputHidden1
            htmlInputHidden1.TemplateControl = Me
            CType(htmlInputHidden1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            htmlInputHidden1.ID = "hidMode"
            Return htmlInputHidden1
        End Function

        ''' <summary>
        ''' Patient id entry box; MaxLength 10 is enforced by the browser only, so server code
        ''' reading Text can still receive longer input.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtpatientid() As System.Web.UI.WebControls.TextBox
            Dim textBox1 As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
            Me.txtpatientid = textBox1
            textBox1.TemplateControl = Me
            textBox1.ApplyStyleSheetSkin(Me)
            textBox1.ID = "txtpatientid"
            textBox1.MaxLength = 10
            ' An empty autofocus value renders as the boolean attribute, so the browser focuses
            ' this box on load.
            CType(textBox1, System.Web.UI.IAttributeAccessor).SetAttribute("autofocus", "")
            CType(textBox1, System.Web.UI.IAttributeAccessor).SetAttribute("value", "")
            CType(textBox1, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 100px;")
            Return textBox1
        End Function

        ''' <summary>
        ''' Show button; its caption advertises the Alt+H shortcut that the AccessKey "H" provides.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnshow() As System.Web.UI.WebControls.Button
            Dim button1 As System.Web.UI.WebControls.Button = New System.Web.UI.WebControls.Button()
            Me.btnshow = button1
            button1.TemplateControl = Me
            button1.ApplyStyleSheetSkin(Me)
            button1.ID = "btnshow"
            button1.CssClass = "NewButton"
            ' False renders an input of type button that posts back through script instead of a
            ' submit button, so pressing Enter in the form does not trigger this button.
            button1.UseSubmitBehavior = False
            button1.AccessKey = "H"
            button1.Text = " Show [Alt+H] "
            button1.ToolTip = "Show Visit Closing List"
            CType(button1, System.Web.UI.IAttributeAccessor).SetAttribute("Style", " text-align :left ; margin-left :1%;")
            Return button1
        End Function

        ''' <summary>
        ''' Starts on the placeholder image; the ~ path is resolved against the application root at
        ''' render time.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlimgPhoto() As System.Web.UI.WebControls.Image
            Dim image1 As System.Web.UI.WebControls.Image = New System.Web.UI.WebControls.Image()
            Me.imgPhoto = image1
            image1.TemplateControl = Me
            image1.ApplyStyleSheetSkin(Me)
            image1.ID = "imgPhoto"
            image1.ImageUrl = "~/img/nophoto.png"
            CType(image1, System.Web.UI.IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
            CType(image1, System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding: 4px;border-color: rgb(168, 168, 168);height: 75px; float:right;margin: 5px 5px;")
            Return image1
        End Function

        ''' <summary>
        ''' Renders a &lt;label&gt; element with no text of its own; the name shown under "Name"
        ''' must be set elsewhere.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlptname() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim htmlGenericControl1 As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
            Me.ptname = htmlGenericControl1
            htmlGenericControl1.TemplateControl = Me
            htmlGenericControl1.ID = "ptname"
            CType(htmlGenericControl1, System.Web.UI.IAttributeAccessor).SetAttribute("class", "ValueText")
            Return htmlGenericControl1
        End Function

        ''' <summary>
        ''' Same empty label pattern as ptname, for the value under "Visit Date".
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlvdate() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim htmlGenericControl1 As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
            Me.vdate = htmlGenericControl1
            htmlGenericControl1.TemplateControl = Me
            CType(htmlGenericControl1, System.Web.UI.IAttributeAccessor).SetAttribute("class", "ValueText")
            htmlGenericControl1.ID = "vdate"
            Return htmlGenericControl1
        End Function

        ''' <summary>
        ''' Same empty label pattern again, for the value under "Insurance".
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlinsurance() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim htmlGenericControl1 As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
            Me.insurance = htmlGenericControl1
            htmlGenericControl1.TemplateControl = Me
            CType(htmlGenericControl1, System.Web.UI.IAttributeAccessor).SetAttribute("class", "ValueText")
            htmlGenericControl1.ID = "insurance"
            Return htmlGenericControl1
        End Function

        ''' <summary>
        ''' Numeric paging with First and Last links, applied to grdreopen's PagerSettings.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As System.Web.UI.WebControls.PagerSettings)
            __ctrl.Mode = System.Web.UI.WebControls.PagerButtons.NumericFirstLast
            __ctrl.FirstPageText = "First"
            __ctrl.NextPageText = "Next"
            __ctrl.PreviousPageText = "Prev."
            __ctrl.LastPageText = "Last"
        End Sub

        ''' <summary>
        ''' Gives the grid's pager row the "pgr" CSS class.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.CssClass = "pgr"
        End Sub

        ''' <summary>
        ''' Builds the Sl# cell content: one literal with two fixed strings and one data-bound
        ''' string between them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As System.Web.UI.DataBoundLiteralControl
            ' Arguments (2, 1) mean two static slots and one bound slot; rendering interleaves
            ' static 0, bound 0, static 1.
            Dim dataBoundLiteralControl1 As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            dataBoundLiteralControl1.TemplateControl = Me
            dataBoundLiteralControl1.SetStaticString(0, vbCrLf & "                        ")
            dataBoundLiteralControl1.SetStaticString(1, vbCrLf & "                        ")
            AddHandler dataBoundLiteralControl1.DataBinding, AddressOf Me.__DataBind__control9
            Return dataBoundLiteralControl1
        End Function

        ''' <summary>
        ''' Fills the bound slot with a 1-based row number, e.g. the row with DataItemIndex 2 shows
        ''' "3".
        ''' </summary>
        Public Sub __DataBind__control9(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim boundLiteralControl As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            ' BindingContainer is the grid row holding this literal; the cast works only while the
            ' literal sits inside a data item container such as a GridViewRow.
            Dim dataItemContainer As System.Web.UI.IDataItemContainer = CType(boundLiteralControl.BindingContainer, System.Web.UI.IDataItemContainer)
            boundLiteralControl.SetDataBoundString(0, System.Convert.ToString(dataItemContainer.DataItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Template method for the Sl# column; the grid calls it once per row, so each row gets its
        ''' own literal.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As System.Web.UI.Control)
            Dim boundLiteralControl As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control9()
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(boundLiteralControl)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        End Sub

        ''' <summary>
        ''' First grid column, "Sl#", showing the running row number built by
        ''' __BuildControl__control9.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As System.Web.UI.WebControls.TemplateField
            Dim templateField1 As System.Web.UI.WebControls.TemplateField = New System.Web.UI.WebControls.TemplateField()
            ' Nothing for the extract method means this template yields no values back for two-way
            ' binding.
            templateField1.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control8), Nothing)
            templateField1.HeaderText = "Sl#"
            templateField1.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
            templateField1.ItemStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
            Me.__BuildControl__control10(templateField1.HeaderStyle)
            Return templateField1
        End Function

        ''' <summary>
        ''' Second column shows the data item's "docname" field; BoundField HTML-encodes the value
        ''' by default.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As System.Web.UI.WebControls.BoundField
            Dim boundField1 As System.Web.UI.WebControls.BoundField = New System.Web.UI.WebControls.BoundField()
            boundField1.DataField = "docname"
            boundField1.HeaderText = "Doctor"
            boundField1.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
            boundField1.ItemStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
            Return boundField1
        End Function

        ''' <summary>
        ''' Per-row hidden input; every row reuses the ID "vscslnouniq", and the row's naming
        ''' container keeps the rendered client IDs distinct.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim htmlInputHidden1 As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
            htmlInputHidden1.TemplateControl = Me
            htmlInputHidden1.ID = "vscslnouniq"
            CType(htmlInputHidden1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            CType(htmlInputHidden1, System.Web.UI.IAttributeAccessor).SetAttribute("class", "noclass")
            AddHandler htmlInputHidden1.DataBinding, AddressOf Me.__DataBinding__control14
            Return htmlInputHidden1
        End Function

        ''' <summary>
        ''' Me.Eval reads the field from the item currently being bound, here the grid row; both the
        ''' input value and the data-vscslno attribute receive the same string.
        ''' </summary>
        Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim htmlInputHidden As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            htmlInputHidden.Value = System.Convert.ToString(Me.Eval("VSC_SLNOUNIQ"), System.Globalization.CultureInfo.CurrentCulture)
            CType(htmlInputHidden, System.Web.UI.IAttributeAccessor).SetAttribute("data-vscslno", System.Convert.ToString(Me.Eval("VSC_SLNOUNIQ"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Per-row hidden input for the row's DO_CODE, also exposed through the "docode" class and
        ''' a data attribute for lookup.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim htmlInputHidden1 As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
            htmlInputHidden1.TemplateControl = Me
            htmlInputHidden1.ID = "docode"
            CType(htmlInputHidden1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            CType(htmlInputHidden1, System.Web.UI.IAttributeAccessor).SetAttribute("class", "docode")
            AddHandler htmlInputHidden1.DataBinding, AddressOf Me.__DataBinding__control15
            Return htmlInputHidden1
        End Function

        ''' <summary>
        ''' Same pattern as __DataBinding__control14, copying DO_CODE into both the value and
        ''' data-docode.
        ''' </summary>
        Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim htmlInputHidden As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            htmlInputHidden.Value = System.Convert.ToString(Me.Eval("DO_CODE"), System.Globalization.CultureInfo.CurrentCulture)
            CType(htmlInputHidden, System.Web.UI.IAttributeAccessor).SetAttribute("data-docode", System.Convert.ToString(Me.Eval("DO_CODE"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Visit-closed check box; Enabled is False, so the user cannot change it and a disabled
        ''' box posts no value back; nothing here binds its Checked state.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As System.Web.UI.WebControls.CheckBox
            Dim checkBox1 As System.Web.UI.WebControls.CheckBox = New System.Web.UI.WebControls.CheckBox()
            checkBox1.TemplateControl = Me
            checkBox1.ApplyStyleSheetSkin(Me)
            checkBox1.ID = "chkclose"
            checkBox1.Enabled = False
            Return checkBox1
        End Function

        ''' <summary>
        ''' Child order in each Visit Closed cell, literals included: literal 0, vscslnouniq 1,
        ''' literal 2, docode 3, literal 4, chkclose 5, literal 6. Any code that reads these by
        ''' index depends on this order.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As System.Web.UI.Control)
            Dim parserAccessor As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
            Dim inputHidden1 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control14()
            parserAccessor.AddParsedSubObject(inputHidden1)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
            Dim inputHidden2 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control15()
            parserAccessor.AddParsedSubObject(inputHidden2)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            Dim checkBox As System.Web.UI.WebControls.CheckBox = Me.__BuildControl__control16()
            parserAccessor.AddParsedSubObject(checkBox)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
        End Sub

        ''' <summary>
        ''' Third column, "Visit Closed"; its content comes from __BuildControl__control13 for each
        ''' row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As System.Web.UI.WebControls.TemplateField
            Dim templateField1 As System.Web.UI.WebControls.TemplateField = New System.Web.UI.WebControls.TemplateField()
            templateField1.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control13), Nothing)
            templateField1.HeaderText = "Visit Closed"
            ' The 50 px width goes through the field's ControlStyle, not the cell width.
            templateField1.ControlStyle.Width = New System.Web.UI.WebControls.Unit(50.0, System.Web.UI.WebControls.UnitType.Pixel)
            templateField1.HeaderStyle.CssClass = "CenterAlign"
            templateField1.ItemStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
            Return templateField1
        End Function

        ''' <summary>
        ''' Reopen check box; unlike chkclose it is enabled, so its checked state posts back with
        ''' the form.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As System.Web.UI.WebControls.CheckBox
            Dim checkBox1 As System.Web.UI.WebControls.CheckBox = New System.Web.UI.WebControls.CheckBox()
            checkBox1.TemplateControl = Me
            checkBox1.ApplyStyleSheetSkin(Me)
            checkBox1.ID = "chkopen"
            Return checkBox1
        End Function

        ''' <summary>
        ''' Each Reopen cell holds literal 0, chkopen 1, literal 2.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As System.Web.UI.Control)
            Dim parserAccessor As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                     "))
            Dim checkBox As System.Web.UI.WebControls.CheckBox = Me.__BuildControl__control19()
            parserAccessor.AddParsedSubObject(checkBox)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
        End Sub

        ''' <summary>
        ''' Fourth column, "Reopen", built per row from __BuildControl__control18.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As System.Web.UI.WebControls.TemplateField
            Dim templateField1 As System.Web.UI.WebControls.TemplateField = New System.Web.UI.WebControls.TemplateField()
            templateField1.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control18), Nothing)
            templateField1.HeaderText = "Reopen"
            templateField1.HeaderStyle.CssClass = "CenterAlign"
            Return templateField1
        End Function

        ''' <summary>
        ''' Sets the column order Sl#, Doctor, Visit Closed, Reopen; cell indexes in each row follow
        ''' this order (0 to 3).
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As System.Web.UI.WebControls.DataControlFieldCollection)
            Dim templateField1 As System.Web.UI.WebControls.TemplateField = Me.__BuildControl__control7()
            __ctrl.Add(templateField1)
            Dim boundField As System.Web.UI.WebControls.BoundField = Me.__BuildControl__control11()
            __ctrl.Add(boundField)
            Dim templateField2 As System.Web.UI.WebControls.TemplateField = Me.__BuildControl__control12()
            __ctrl.Add(templateField2)
            Dim templateField3 As System.Web.UI.WebControls.TemplateField = Me.__BuildControl__control17()
            __ctrl.Add(templateField3)
        End Sub

        ''' <summary>
        ''' Visit grid; pager settings, pager style and columns are applied after the basic
        ''' appearance.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlgrdreopen() As System.Web.UI.WebControls.GridView
            Dim gridView1 As System.Web.UI.WebControls.GridView = New System.Web.UI.WebControls.GridView()
            Me.grdreopen = gridView1
            gridView1.TemplateControl = Me
            gridView1.ApplyStyleSheetSkin(Me)
            gridView1.ID = "grdreopen"
            gridView1.CssClass = "CommonTable dataTable"
            ' False means only the four columns added in __BuildControl__control6 appear, whatever
            ' fields the data source carries.
            gridView1.AutoGenerateColumns = False
            gridView1.BorderStyle = System.Web.UI.WebControls.BorderStyle.None
            gridView1.CellPadding = 4
            gridView1.GridLines = System.Web.UI.WebControls.GridLines.None
            gridView1.Width = New System.Web.UI.WebControls.Unit(100.0, System.Web.UI.WebControls.UnitType.Percentage)
            gridView1.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
            Me.__BuildControl__control4(gridView1.PagerSettings)
            Me.__BuildControl__control5(gridView1.PagerStyle)
            Me.__BuildControl__control6(gridView1.Columns)
            Return gridView1
        End Function

        ''' <summary>
        ''' Hidden input round-tripped with each postback; its value is not set here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdgrowscount() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim htmlInputHidden1 As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hdgrowscount = htmlInputHidden1
            htmlInputHidden1.TemplateControl = Me
            CType(htmlInputHidden1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            htmlInputHidden1.ID = "hdgrowscount"
            Return htmlInputHidden1
        End Function

        ''' <summary>
        ''' Another round-tripped hidden input with no value set here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnChanged() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim htmlInputHidden1 As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hdnChanged = htmlInputHidden1
            htmlInputHidden1.TemplateControl = Me
            CType(htmlInputHidden1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            htmlInputHidden1.ID = "hdnChanged"
            Return htmlInputHidden1
        End Function

        ''' <summary>
        ''' Server-side input button hidden by inline style, so users cannot click it directly; its
        ''' ServerClick is registered as an async trigger of UpdatePanel1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnadvsav() As System.Web.UI.HtmlControls.HtmlInputButton
            Dim htmlInputButton1 As System.Web.UI.HtmlControls.HtmlInputButton = New System.Web.UI.HtmlControls.HtmlInputButton()
            Me.btnadvsav = htmlInputButton1
            htmlInputButton1.TemplateControl = Me
            htmlInputButton1.ID = "btnadvsav"
            CType(htmlInputButton1, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
            htmlInputButton1.Value = "button"
            CType(htmlInputButton1, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display :none ;")
            Return htmlInputButton1
        End Function

        ''' <summary>
        ''' Content of UpdatePanel1, run when the panel instantiates its template, so the fields
        ''' from hidOpnKey through btnadvsav are unset before that. Resource slices continue one
        ''' another: 0+1141=1141, 1141+1249=2390, 2390+614=3004, 3004+725=3729, 3729+366=4095.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As System.Web.UI.Control)
            Dim parserAccessor As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim inputHidden1 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidOpnKey()
            parserAccessor.AddParsedSubObject(inputHidden1)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim inputHidden2 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidMode()
            parserAccessor.AddParsedSubObject(inputHidden2)
            ' Markup between hidMode and the patient id box, read as a slice of the shared
            ' resource.
            parserAccessor.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 1141, True))
            Dim textBox As System.Web.UI.WebControls.TextBox = Me.__BuildControltxtpatientid()
            parserAccessor.AddParsedSubObject(textBox)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                                            &nbsp;&nbsp;" & vbCrLf & "                                            "))
            Dim button As System.Web.UI.WebControls.Button = Me.__BuildControlbtnshow()
            parserAccessor.AddParsedSubObject(button)
            parserAccessor.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1141, 1249, True))
            Dim image As System.Web.UI.WebControls.Image = Me.__BuildControlimgPhoto()
            parserAccessor.AddParsedSubObject(image)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                                <br />" & vbCrLf & "                            <label><small>Name</small></label><br />" & vbCrLf & "                            "))
            Dim htmlGenericControl1 As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlptname()
            parserAccessor.AddParsedSubObject(htmlGenericControl1)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl("<br /><br />" & vbCrLf & "                            <label><small>Visit Date</small></label><br />" & vbCrLf & "                            "))
            Dim htmlGenericControl2 As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlvdate()
            parserAccessor.AddParsedSubObject(htmlGenericControl2)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl("<br /><br />" & vbCrLf & "                            <label><small>Insurance</small></label><br />" & vbCrLf & "                            "))
            Dim htmlGenericControl3 As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlinsurance()
            parserAccessor.AddParsedSubObject(htmlGenericControl3)
            ' Markup between the insurance label and the grid; it starts at 2390, where the slice
            ' ending after btnshow left off.
            parserAccessor.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2390, 614, True))
            Dim gridView As System.Web.UI.WebControls.GridView = Me.__BuildControlgrdreopen()
            parserAccessor.AddParsedSubObject(gridView)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Dim inputHidden3 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdgrowscount()
            parserAccessor.AddParsedSubObject(inputHidden3)
            parserAccessor.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3004, 725, True))
            Dim inputHidden4 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdnChanged()
            parserAccessor.AddParsedSubObject(inputHidden4)
            parserAccessor.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3729, 366, True))
            Dim htmlInputButton As System.Web.UI.HtmlControls.HtmlInputButton = Me.__BuildControlbtnadvsav()
            parserAccessor.AddParsedSubObject(htmlInputButton)
            ' Last content slice, 4095 to 4589; __Render__control1 starts reading at 4589.
            parserAccessor.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4095, 494, True))
        End Sub

        ''' <summary>
        ''' Makes a ServerClick on btnadvsav post back asynchronously and refresh UpdatePanel1
        ''' instead of reloading the whole page.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As System.Web.UI.AsyncPostBackTrigger
            Dim asyncPostBackTrigger1 As System.Web.UI.AsyncPostBackTrigger = New System.Web.UI.AsyncPostBackTrigger()
            asyncPostBackTrigger1.ControlID = "btnadvsav"
            asyncPostBackTrigger1.EventName = "ServerClick"
            Return asyncPostBackTrigger1
        End Function

        ''' <summary>
        ''' Registers the single btnadvsav trigger on the panel.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As System.Web.UI.UpdatePanelTriggerCollection)
            Dim postBackTrigger As System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control21()
            __ctrl.Add(postBackTrigger)
        End Sub

        ''' <summary>
        ''' Update panel whose content is created lazily by __BuildControl__control3 through a
        ''' template builder.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As System.Web.UI.UpdatePanel
            Dim panel As System.Web.UI.UpdatePanel = New System.Web.UI.UpdatePanel()
            Me.UpdatePanel1 = panel
            panel.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
            panel.ID = "UpdatePanel1"
            ' Triggers are attached at build time; the ControlID "btnadvsav" must match the button
            ' ID set in __BuildControlbtnadvsav.
            Me.__BuildControl__control20(panel.Triggers)
            Return panel
        End Function

        ''' <summary>
        ''' Form children in order: ScriptManager1, divLoadMessage, a static hidden divMessage div,
        ''' UpdatePanel1; the script manager has to stay ahead of the panel and the progress
        ''' control.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
            Dim htmlForm1 As System.Web.UI.HtmlControls.HtmlForm = New System.Web.UI.HtmlControls.HtmlForm()
            Me.form1 = htmlForm1
            htmlForm1.ID = "form1"
            Dim parserAccessor As System.Web.UI.IParserAccessor = CType(htmlForm1, System.Web.UI.IParserAccessor)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim manager As System.Web.UI.ScriptManager = Me.__BuildControlScriptManager1()
            parserAccessor.AddParsedSubObject(manager)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "      "))
            Dim updateProgress As System.Web.UI.UpdateProgress = Me.__BuildControldivLoadMessage()
            parserAccessor.AddParsedSubObject(updateProgress)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        <div id=""divMessage"" class=""divLoadStatus"" style=""display: none"">" & vbCrLf & "        </div>" & vbCrLf & "        "))
            Dim panel As System.Web.UI.UpdatePanel = Me.__BuildControlUpdatePanel1()
            parserAccessor.AddParsedSubObject(panel)
            parserAccessor.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Return htmlForm1
        End Function

        ''' <summary>
        ''' Calls InitializeCulture before building anything so culture settings are in place; the
        ''' form is the only parsed child, which makes it Controls(0) for the render method.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As op_visitreopen_aspx)
            Me.InitializeCulture()
            Dim htmlForm As System.Web.UI.HtmlControls.HtmlForm = Me.__BuildControlform1()
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(htmlForm)
            __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        ''' <summary>
        ''' Writes the page shell in place of normal child rendering: resource text from 4589 to
        ''' 9741 (4589+5152), the DoCode value, resource text from 9741 to 14741, then the form and
        ''' the closing tags.
        ''' </summary>
        Private Sub __Render__control1(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            Me.WriteUTF8ResourceString(__w, 4589, 5152, True)
            ' DoCode comes from the request collections and is passed through
            ' JavaScriptStringEncode, which escapes it for use inside a JavaScript string literal.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Me.Request("DoCode")))
            Me.WriteUTF8ResourceString(__w, 9741, 5000, True)
            ' Renders only the first child, the form, so any control added to the page after it
            ' would not appear in the output.
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        ''' <summary>
        ''' The order matters: the resource pointer must be set before __BuildControlTree, because
        ''' the literal builders read from it, and dependencies are attached only after the tree
        ''' exists.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(op_visitreopen_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(op_visitreopen_aspx.__fileDependencies)
            ' Turns on request validation, which checks form, query string and cookie values when
            ' they are first read.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Fixed hash identifying this page type to the framework.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 543128224
        End Function

        ''' <summary>
        ''' Only hands the request to the base handler, which drives the page life cycle.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
