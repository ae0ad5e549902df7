Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP

    ''' <summary>
    ''' This class builds the page's control tree and writes its markup; the page's behaviour lives
    ''' in EMR_PatientEducation, which it inherits. The Global. prefix is needed because, inside
    ''' Namespace ASP, an unqualified name would first be looked up in ASP.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()>
    Public Class emr_patienteducation_aspx
        Inherits Global.EMR_PatientEducation

        ''' <summary>
        ''' Because the flag is Shared, one value serves every instance of this page type in the
        ''' application domain. It starts False, turns True during the first constructor run and is
        ''' never reset. The check and the assignments below take no lock, so two constructors
        ''' running at the same moment can both fill the Shared fields. Both store the results of
        ''' the same calls, and whichever assignment runs last is the one kept.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' This field is filled once from ReadStringResource and only read after that.
        ''' FrameworkInitialize passes it to SetStringResourcePointer. Every offset and length given
        ''' to CreateResourceBasedLiteralControl and WriteUTF8ResourceString indexes into this
        ''' resource, so those numbers and the resource have to change together. The field is typed
        ''' Object because it is only handed back to base-class methods and never inspected here.
        ''' </summary>
        Private Shared __stringResource As Object

        ''' <summary>
        ''' This holds the wrapped form of the two dependency paths. It is built once in the
        ''' constructor and passed to AddWrappedFileDependencies in FrameworkInitialize on every
        ''' request. Each page instance therefore reports the same dependency set without rebuilding
        ''' it.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub New()
            ' The base constructor runs before any statement below. Anything it assigns to
            ' AppRelativeVirtualPath or Server.ScriptTimeout is therefore replaced by the values
            ' set in this constructor.
            MyBase.New()
            ' Relative URLs and file dependencies resolve against ~/EMR/ through this path.
            Me.AppRelativeVirtualPath = "~/EMR/PatientEducation.aspx"
            ' The resource and wrapped dependencies live in Shared fields. Later instances reuse
            ' what an earlier instance read instead of reading them again.
            If (emr_patienteducation_aspx.__initialized = False) Then
                ' The constructor always runs before FrameworkInitialize, so the first instance
                ' fills this field before its own control tree is built. That is why
                ' FrameworkInitialize can pass the field on without checking it for Nothing.
                emr_patienteducation_aspx.__stringResource = Me.ReadStringResource()
                ' VB array bounds are upper indexes, so dependencies(1) has two slots, 0 and 1.
                Dim dependencies(1) As String
                ' Both entries are app-relative paths. The first names the same file that
                ' AppRelativeVirtualPath points at, and the second names its code file. Adding a
                ' third file means raising the array bound from 1 to 2 as well, or the new
                ' assignment throws IndexOutOfRangeException.
                dependencies(0) = "~/EMR/PatientEducation.aspx"
                dependencies(1) = "~/EMR/PatientEducation.aspx.vb"
                ' GetWrappedFileDependencies turns the string array into the object form that
                ' AddWrappedFileDependencies accepts. Only that result is kept, in the Shared
                ' field; the local array is discarded.
                emr_patienteducation_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' The flag is assigned last, after both Shared fields, so a later instance that
                ' finds it True also finds both fields already filled.
                emr_patienteducation_aspx.__initialized = True
            End If
            ' ScriptTimeout is in seconds, so 30000000 s is about 347 days (30000000 / 86400 ≈
            ' 347.2). ASP.NET applies it only when debug compilation is off.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' False means handlers are not attached by name (Page_Load and the like). The base class
        ''' has to wire its events with Handles or AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            ' Apart from the ID, the ScriptManager keeps its default settings, so partial
            ' rendering stays enabled. The UpdatePanel and UpdateProgress below rely on that to
            ' send and show async postbacks.
            Dim __ctrl As ScriptManager
            __ctrl = New ScriptManager()
            ' Each builder that stores its control in a Me field does so right after creating it,
            ' before setting properties or adding children. The inherited field and the tree
            ' therefore hold the same object. Code in EMR_PatientEducation can reach the control
            ' through this field without searching the tree.
            Me.ScriptManager1 = __ctrl
            __ctrl.ID = "ScriptManager1"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' The progress template is a single literal with no server controls in it, so nothing
            ' inside it can be changed from server code. The UpdateProgress renders this content
            ' hidden and shows it on the client while an async postback is pending.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"" style=""top: 4px"">" & vbCrLf & "                    Working...Please Wait..." & vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlupdateProgress1() As UpdateProgress
            Dim __ctrl As UpdateProgress
            __ctrl = New UpdateProgress()
            Me.updateProgress1 = __ctrl
            ' No AssociatedUpdatePanelID is set, so this progress text appears during any async
            ' postback on the page, not only for updPanel1.
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            __ctrl.ID = "updateProgress1"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControltxtEduDocSearch() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtEduDocSearch = __ctrl
            ' Setting TemplateControl ties the control to this page as its owning template.
            ' Relative paths on the control resolve against that template's directory, ~/EMR/.
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.Name = "txtEduDocSearch"
            __ctrl.ID = "txtEduDocSearch"
            ' autocomplete off tells the browser not to offer previously typed entries for the
            ' search box.
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Search Documents")
            ' The 54% width shares the search row with cmbDocumentType at 10% and cmbShareTypes at
            ' 15%. That adds up to 54 + 10 + 15 = 79%, which leaves about 21%, minus the
            ' whitespace between inputs, for btnNewDoc floated at the right.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 54%;")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control5() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "All Types"
            ' All Types is also the first item, so it would be the initial selection without this
            ' line. Marking it Selected keeps it the default even if items are later reordered.
            __ctrl.Selected = True
            ' "0" is the default filter value and has no counterpart in cmbDocType, whose values
            ' run 1 to 7. Type values 1 to 7 must stay matched between the two lists.
            __ctrl.Value = "0"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control6() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            ' The seven type items, Images through Flash with values 1 to 7, are each built by
            ' their own function. cmbDocType builds a second, identical set instead of sharing
            ' these, so a new document type has to be added to both lists with the same value.
            __ctrl.Text = "Images"
            __ctrl.Value = "1"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control7() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Videos"
            __ctrl.Value = "2"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control8() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Audio"
            __ctrl.Value = "3"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control9() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Pdf"
            __ctrl.Value = "4"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control10() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Presentations"
            __ctrl.Value = "5"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control11() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Documents"
            __ctrl.Value = "6"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control12() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Flash"
            __ctrl.Value = "7"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control4(ByVal __ctrl As ListItemCollection)
            ' Items are appended in call order, which is both the order the options render in and
            ' the index SelectedIndex reports. Here index and value coincide: All Types is index 0
            ' with value "0", and Images is index 1 with value "1". In cmbDocType they do not
            ' coincide, because Images is index 0 there with value "1". Reading SelectedValue
            ' rather than SelectedIndex gives the same meaning for both lists.
            Dim __ctrl1 As ListItem = Me.__BuildControl__control5()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ListItem = Me.__BuildControl__control6()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As ListItem = Me.__BuildControl__control7()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As ListItem = Me.__BuildControl__control8()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As ListItem = Me.__BuildControl__control9()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As ListItem = Me.__BuildControl__control10()
            __ctrl.Add(__ctrl6)
            Dim __ctrl7 As ListItem = Me.__BuildControl__control11()
            __ctrl.Add(__ctrl7)
            Dim __ctrl8 As ListItem = Me.__BuildControl__control12()
            __ctrl.Add(__ctrl8)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlcmbDocumentType() As DropDownList
            Dim __ctrl As DropDownList
            __ctrl = New DropDownList()
            Me.cmbDocumentType = __ctrl
            __ctrl.TemplateControl = Me
            ' ApplyStyleSheetSkin applies the page's style-sheet theme skin first. CssClass and
            ' the style attribute, set after it, then override whatever the skin supplies for
            ' those same properties. Every builder that calls ApplyStyleSheetSkin calls it before
            ' its own style settings.
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = "TableData"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 10%;")
            __ctrl.ID = "cmbDocumentType"
            ' The items go straight into the dropdown's own Items collection while the tree is
            ' built in FrameworkInitialize. They therefore exist before postback data is loaded,
            ' so a posted selection can be matched to one of them.
            Me.__BuildControl__control4(__ctrl.Items)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control14() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            ' Share values 1 to 4 follow the display order, so each item's index is its value
            ' minus one. For example, My Hospital is index 2 and value "3".
            __ctrl.Text = "My Documents"
            __ctrl.Value = "1"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control15() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "My Department"
            __ctrl.Value = "2"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control16() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "My Hospital"
            __ctrl.Value = "3"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control17() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Entire Hospitals"
            __ctrl.Value = "4"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control13(ByVal __ctrl As ListItemCollection)
            Dim __ctrl1 As ListItem = Me.__BuildControl__control14()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ListItem = Me.__BuildControl__control15()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As ListItem = Me.__BuildControl__control16()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As ListItem = Me.__BuildControl__control17()
            __ctrl.Add(__ctrl4)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlcmbShareTypes() As DropDownList
            Dim __ctrl As DropDownList
            __ctrl = New DropDownList()
            Me.cmbShareTypes = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = "TableData"
            ' The share filter takes 15% of the search row, as counted in the width sum at
            ' txtEduDocSearch.
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 15%;")
            __ctrl.ID = "cmbShareTypes"
            ' Share values 1 to 4 mirror cmbSharedType. Value 1 is labelled "My Documents" here
            ' and "Private" there, but the value is the same.
            Me.__BuildControl__control13(__ctrl.Items)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlbtnNewDoc() As HtmlInputButton
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            Me.btnNewDoc = __ctrl
            __ctrl.TemplateControl = Me
            ' An input of type button does not submit the form by itself. It posts back only
            ' through the onclick script that ASP.NET adds when a ServerClick handler is attached.
            ' The AsyncPostBackTrigger for btnNewDoc then turns that postback into a partial
            ' update.
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            __ctrl.ID = "btnNewDoc"
            ' Floating right keeps New Document at the far end of the search row, however wide the
            ' fields before it render.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "top: 2px; float: right;")
            __ctrl.Value = "New Document"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlhidSerialNo() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            ' The value stays empty when the page is first rendered. On every postback an
            ' HtmlInputHidden takes its Value from the posted form, so the server reads whatever
            ' the browser last held in this field, whether server code or script put it there.
            Me.hidSerialNo = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidSerialNo"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlhidSerialNoDoc() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            ' hidSerialNoDoc follows the same postback rule as hidSerialNo. It is a separate
            ' field, so the two values travel independently.
            Me.hidSerialNoDoc = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidSerialNoDoc"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControltxtSubject() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtSubject = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.Name = "txtSubject"
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Main Subject of Patient Education Document")
            __ctrl.ID = "txtSubject"
            ' The 18px height and 90% width come from this inline style only. No size property is
            ' set on the control.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; height: 18px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ' MaxLength becomes the maxlength attribute, which only the browser applies. A posted
            ' subject can still exceed 100 characters.
            __ctrl.MaxLength = 100
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControltxtDescription() As HtmlTextArea
            Dim __ctrl As HtmlTextArea
            __ctrl = New HtmlTextArea()
            Me.txtDescription = __ctrl
            __ctrl.Name = "txtDescription"
            ' Rows and Cols render as rows and cols attributes, but the inline width and height
            ' below take precedence in the browser. The box therefore shows at 90% wide and 90px
            ' tall rather than 20 columns by 3 rows.
            __ctrl.Rows = 3
            __ctrl.ID = "txtDescription"
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Instructions on Document")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; height: 90px; resize: none;")
            __ctrl.Cols = 20
            ' HtmlTextArea has no MaxLength property, so the 500 limit is set as a raw attribute.
            ' Browsers apply it to typing, and the server receives whatever is posted.
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "500")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control19() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Private"
            __ctrl.Value = "1"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control20() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "My Department"
            __ctrl.Value = "2"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control21() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "My Hospital"
            __ctrl.Value = "3"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control22() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Entire Hospitals"
            __ctrl.Value = "4"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control18(ByVal __ctrl As ListItemCollection)
            Dim __ctrl1 As ListItem = Me.__BuildControl__control19()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ListItem = Me.__BuildControl__control20()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As ListItem = Me.__BuildControl__control21()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As ListItem = Me.__BuildControl__control22()
            __ctrl.Add(__ctrl4)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlcmbSharedType() As DropDownList
            Dim __ctrl As DropDownList
            __ctrl = New DropDownList()
            Me.cmbSharedType = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = "Mandatory"
            ' The sharing dropdown takes 40% of its cell. cmbStatus uses the same width.
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 40%;")
            __ctrl.ID = "cmbSharedType"
            ' The sharing list has no empty choice, so a new document always posts one of 1 to 4,
            ' with Private (1) as the default.
            Me.__BuildControl__control18(__ctrl.Items)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control24() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Active"
            ' Status values are the strings "True" and "False", which Boolean.Parse accepts.
            ' Active, the first item, is the default.
            __ctrl.Value = "True"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control25() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Inactive"
            __ctrl.Value = "False"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control23(ByVal __ctrl As ListItemCollection)
            Dim __ctrl1 As ListItem = Me.__BuildControl__control24()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ListItem = Me.__BuildControl__control25()
            __ctrl.Add(__ctrl2)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlcmbStatus() As DropDownList
            Dim __ctrl As DropDownList
            __ctrl = New DropDownList()
            Me.cmbStatus = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = "Mandatory"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 40%;")
            __ctrl.ID = "cmbStatus"
            ' Only two items are added, Active at index 0 and Inactive at index 1. Code that reads
            ' the selection gets the string "True" or "False" as SelectedValue.
            Me.__BuildControl__control23(__ctrl.Items)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlbtAttach() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btAttach = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            ' btAttach sits inside updPanel1's template and is not listed as a PostBackTrigger.
            ' Because an UpdatePanel treats its child controls as triggers by default, its click
            ' arrives as an async postback.
            __ctrl.ID = "btAttach"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ' UseSubmitBehavior False renders a type button that posts through __doPostBack, so it
            ' never acts as the form's default submit on Enter.
            __ctrl.UseSubmitBehavior = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "font-weight: normal; margin-bottom: 4px; margin-top: 3px; margin-left: 3px;")
            __ctrl.Text = "Attach File"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControldivAttachmentbutton() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.divAttachmentbutton = __ctrl
            ' box-sizing: border-box counts padding and border inside the 100% width, so the div
            ' does not grow wider than its parent.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; box-sizing: border-box;")
            __ctrl.ID = "divAttachmentbutton"
            Dim __ctrl1 As Button
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' Whitespace literals around child controls only reproduce the markup's indentation in
            ' the output. They still occupy positions in the Controls collection, so code that
            ' picks children by index has to count them. In this div, btAttach is child 1, not
            ' child 0.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            __ctrl1 = Me.__BuildControlbtAttach()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control30(ByVal __ctrl As TableItemStyle)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control33(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' The header text is a plain literal, so the header cell cannot be changed from code
            ' short of replacing the template. The same holds for the other three column headers.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                Type" & vbCrLf & "                                                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control35() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            ' Every row gets a label with the same ID. Each GridViewRow is a naming container, so
            ' the rendered client IDs differ by their row prefix, and FindControl("lblType")
            ' called on a row finds that row's label.
            __ctrl.ID = "lblType"
            ' The label's text is set only when its row is data-bound. A value assigned before
            ' DataBind runs is overwritten.
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control35
            Return __ctrl
        End Function

        ''' <summary>
        ''' Runs once per row, when that row is data-bound, with sender being that row's lblType.
        ''' The other DataBinding handlers below follow the same steps for their own column and
        ''' property.
        ''' </summary>
        Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As System.EventArgs)
            ' DataItem returns Object, so DataItem("Type") is a late-bound default-property call.
            ' It works for records with a string-keyed default member, such as DataRowView, and a
            ' column name the record does not have makes it throw at bind time.
            Dim Container As IDataItemContainer
            Dim target As Label = CType(sender, Label)
            ' BindingContainer is the GridViewRow, which implements IDataItemContainer. The cast
            ' throws InvalidCastException if the control is ever bound outside a container that
            ' implements it, so these handlers work only inside the grid's item templates.
            Container = CType(target.BindingContainer, IDataItemContainer)
            ' Convert.ToString turns DBNull into an empty string, so a null column shows blank
            ' instead of failing. Each grid row's data item must expose the column named here, and
            ' likewise for the other bound fields below.
            target.Text = System.Convert.ToString(Container.DataItem("Type"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control34(ByVal __ctrl As Control)
            Dim __ctrl1 As Label
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            __ctrl1 = Me.__BuildControl__control35()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control36(ByVal __ctrl As TableItemStyle)
            ' Each column's header style and item style are built by two separate but identical
            ' methods. Changing a column's width or alignment means editing both of them.
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control37(ByVal __ctrl As TableItemStyle)
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control32() As TemplateField
            Dim __ctrl As TemplateField
            __ctrl = New TemplateField()
            ' The header template builder is called each time the header row is created, and it
            ' fills the header cell it is given as the container.
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control33))
            ' Passing Nothing as the extractor makes the item template one-way: values are
            ' displayed but never read back into the grid.
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control34), Nothing)
            ' The style builders write into the TemplateField's own HeaderStyle and ItemStyle
            ' objects, which already exist, so no style object is created here.
            Me.__BuildControl__control36(__ctrl.HeaderStyle)
            Me.__BuildControl__control37(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control39(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                Attachment Type" & vbCrLf & "                                                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control41() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblAttachment"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control41
            Return __ctrl
        End Function

        Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As IDataItemContainer
            Dim target As Label = CType(sender, Label)
            Container = CType(target.BindingContainer, IDataItemContainer)
            ' Attachment is bound the same way as Type, into its own label in the second column.
            target.Text = System.Convert.ToString(Container.DataItem("Attachment"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control40(ByVal __ctrl As Control)
            Dim __ctrl1 As Label
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            __ctrl1 = Me.__BuildControl__control41()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control42(ByVal __ctrl As TableItemStyle)
            __ctrl.Width = New Unit(20.0R, UnitType.Percentage)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control43(ByVal __ctrl As TableItemStyle)
            __ctrl.Width = New Unit(20.0R, UnitType.Percentage)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control38() As TemplateField
            Dim __ctrl As TemplateField
            __ctrl = New TemplateField()
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control39))
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control40), Nothing)
            Me.__BuildControl__control42(__ctrl.HeaderStyle)
            Me.__BuildControl__control43(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control45(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                File Name" & vbCrLf & "                                                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control47() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblFileName"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control47
            Return __ctrl
        End Function

        Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As IDataItemContainer
            Dim target As Label = CType(sender, Label)
            Container = CType(target.BindingContainer, IDataItemContainer)
            ' The visible name comes from FileName. The hidden field next to it is filled from a
            ' different column, so the label and the hidden value can differ.
            target.Text = System.Convert.ToString(Container.DataItem("FileName"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control48() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' This hidden input has no Me field because each row holds its own copy. Server code
            ' reaches a given row's copy through that row, for example with FindControl on the
            ' GridViewRow.
            __ctrl.ID = "hidDocslno"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control48
            Return __ctrl
        End Function

        Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As IDataItemContainer
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, IDataItemContainer)
            ' The Docslno value is written into a hidden input, so it posts back with the form and
            ' can be read per row after a postback.
            target.Value = System.Convert.ToString(Container.DataItem("Docslno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control49() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' hidFileName is a per-row control inside the grid. It is a different control from the
            ' page-level hidfileName in the attachment form, even though the two IDs differ only
            ' in letter case.
            __ctrl.ID = "hidFileName"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control49
            Return __ctrl
        End Function

        Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As IDataItemContainer
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, IDataItemContainer)
            ' The bound column is spelled "fullFielName", and the data source has to use exactly
            ' that spelling.
            target.Value = System.Convert.ToString(Container.DataItem("fullFielName"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control46(ByVal __ctrl As Control)
            Dim __ctrl1 As Label
            Dim __ctrl2, __ctrl3 As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            ' The three children render in the order they are added: the name label, then
            ' hidDocslno, then hidFileName. The hidden inputs show nothing, so the cell displays
            ' only the file name.
            __ctrl1 = Me.__BuildControl__control47()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            __ctrl2 = Me.__BuildControl__control48()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            __ctrl3 = Me.__BuildControl__control49()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control50(ByVal __ctrl As TableItemStyle)
            ' At 30%, File Name is the widest of the four columns.
            __ctrl.Width = New Unit(30.0R, UnitType.Percentage)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control51(ByVal __ctrl As TableItemStyle)
            __ctrl.Width = New Unit(30.0R, UnitType.Percentage)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control44() As TemplateField
            Dim __ctrl As TemplateField
            __ctrl = New TemplateField()
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control45))
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control46), Nothing)
            Me.__BuildControl__control50(__ctrl.HeaderStyle)
            Me.__BuildControl__control51(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control53(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                Remove" & vbCrLf & "                                                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control55() As ImageButton
            Dim __ctrl As ImageButton
            ' An ImageButton renders an input of type image that posts back when clicked. It sits
            ' inside updPanel1, so the click arrives as an async postback.
            __ctrl = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            ' The relative src resolves against the page URL under /EMR/, so ../Img points one
            ' folder above EMR.
            CType(__ctrl, IAttributeAccessor).SetAttribute("src", "../Img/boxclose.png")
            ' Remove is not one of GridView's built-in command names such as Delete, Edit, Select,
            ' Update, Cancel, Page or Sort. The grid therefore takes no action of its own and only
            ' raises RowCommand, leaving all handling to that event.
            __ctrl.CommandName = "Remove"
            __ctrl.ID = "imgRemove"
            __ctrl.ToolTip = "Remove File"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "height: 20px; margin-top: 0px; padding: 0px;")
            __ctrl.CssClass = "NewButton"
            ' CommandArgument is stored in the button's view state. On postback, a row recreated
            ' from view state still carries the value set when it was bound, without the grid
            ' being bound again.
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control55
            Return __ctrl
        End Function

        Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Container As IDataItemContainer
            Dim target As ImageButton = CType(sender, ImageButton)
            Container = CType(target.BindingContainer, IDataItemContainer)
            ' FileSlno travels as CommandArgument alongside CommandName "Remove". The click
            ' bubbles to the grid's RowCommand, which receives both values.
            target.CommandArgument = System.Convert.ToString(Container.DataItem("FileSlno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control54(ByVal __ctrl As Control)
            Dim __ctrl1 As ImageButton
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            __ctrl1 = Me.__BuildControl__control55()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control56(ByVal __ctrl As TableItemStyle)
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
            __ctrl.HorizontalAlign = HorizontalAlign.Center
            ' The cell is centred twice over: by HorizontalAlign Center, and by whatever the
            ' CenterAlign stylesheet class defines.
            __ctrl.CssClass = "CenterAlign"
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control57(ByVal __ctrl As TableItemStyle)
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
            __ctrl.HorizontalAlign = HorizontalAlign.Center
            __ctrl.CssClass = "CenterAlign"
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control52() As TemplateField
            Dim __ctrl As TemplateField
            __ctrl = New TemplateField()
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control53))
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control54), Nothing)
            Me.__BuildControl__control56(__ctrl.HeaderStyle)
            Me.__BuildControl__control57(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control31(ByVal __ctrl As DataControlFieldCollection)
            ' Columns are added in display order: Type, Attachment Type, File Name, Remove. Code
            ' that reads row cells by index depends on this order, for example Cells(2) for the
            ' file name cell.
            Dim __ctrl1 As TemplateField = Me.__BuildControl__control32()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As TemplateField = Me.__BuildControl__control38()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As TemplateField = Me.__BuildControl__control44()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As TemplateField = Me.__BuildControl__control52()
            __ctrl.Add(__ctrl4)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlgrdFile() As GridView
            Dim __ctrl As GridView
            __ctrl = New GridView()
            Me.grdFile = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "grdFile"
            ' The class attribute goes on the rendered table element, so the CommonTable
            ' stylesheet rules apply to the whole grid.
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "CommonTable")
            ' The header still renders when no attachments are bound, so an empty list keeps its
            ' column titles.
            __ctrl.ShowHeaderWhenEmpty = True
            ' Zero spacing, zero padding, BorderStyle None and a raw Border="0" attribute together
            ' strip the spacing and borders from the table the grid renders.
            __ctrl.CellSpacing = 0
            __ctrl.BorderStyle = BorderStyle.None
            __ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            CType(__ctrl, IAttributeAccessor).SetAttribute("Border", "0")
            __ctrl.CellPadding = 0
            ' Only the four template columns appear. Their widths of 10+20+30+10 add up to 70% of
            ' the grid.
            __ctrl.AutoGenerateColumns = False
            Me.__BuildControl__control30(__ctrl.HeaderStyle)
            ' The four template fields are added while the tree is built, before any data binding.
            ' They therefore exist on every request, including postbacks where the grid rebuilds
            ' its rows from view state.
            Me.__BuildControl__control31(__ctrl.Columns)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlfileslnoid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            ' fileslnoid sits in the same cell as grdFile but outside the grid, so the whole list
            ' shares one value instead of having one per row.
            Me.fileslnoid = __ctrl
            __ctrl.ID = "fileslnoid"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control29() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            ' The table's only cell spans two columns and centres its content: the grid, followed
            ' by fileslnoid.
            __ctrl.ColSpan = 2
            __ctrl.Align = "center"
            Dim __ctrl1 As GridView
            Dim __ctrl2 As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            __ctrl1 = Me.__BuildControlgrdFile()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            __ctrl2 = Me.__BuildControlfileslnoid()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control28(ByVal __ctrl As HtmlTableCellCollection)
            Dim __ctrl1 As HtmlTableCell = Me.__BuildControl__control29()
            __ctrl.Add(__ctrl1)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control27() As HtmlTableRow
            Dim __ctrl As HtmlTableRow
            __ctrl = New HtmlTableRow()
            ' The attachment-list table has exactly one row with exactly one cell, and that cell
            ' holds the grid.
            Me.__BuildControl__control28(__ctrl.Cells)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control26(ByVal __ctrl As HtmlTableRowCollection)
            Dim __ctrl1 As HtmlTableRow = Me.__BuildControl__control27()
            __ctrl.Add(__ctrl1)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControltbAttachFile() As HtmlTable
            Dim __ctrl As HtmlTable
            __ctrl = New HtmlTable()
            Me.tbAttachFile = __ctrl
            ' HtmlTable takes Width as a string, so "100%" is written straight into the width
            ' attribute. Border, CellSpacing and CellPadding are integers and render as attributes
            ' in the same way.
            __ctrl.Width = "100%"
            __ctrl.Border = 0
            __ctrl.ID = "tbAttachFile"
            __ctrl.CellSpacing = 0
            __ctrl.CellPadding = 0
            __ctrl.BgColor = "#FFFFFF"
            Me.__BuildControl__control26(__ctrl.Rows)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControldivNewDocument() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.divNewDocument = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divNewDocument"
            ' Visible=False keeps the editor out of the HTML entirely, so client script cannot
            ' reveal it. Only server code can switch the page into editing.
            __ctrl.Visible = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "color: black; height: 100%; width: 100%; box-sizing: border-box; padding: 0px;")
            Dim __ctrl1 As HtmlInputText
            Dim __ctrl2 As HtmlTextArea
            Dim __ctrl3, __ctrl4 As DropDownList
            Dim __ctrl5 As HtmlGenericControl
            Dim __ctrl6 As HtmlTable
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' Literal markup is cut from the resource by offset and length, each range ending
            ' where the next starts: 0+749=749, 749+465=1214, 1214+443=1657, 1657+440=2097,
            ' 2097+682=2779. The attach form continues at 2779+665=3444 and the listing at
            ' 3444+285=3729. Changing one length means shifting every later offset.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 749, True))
            ' The child order here is the render order. Each resource range therefore has to end
            ' exactly where the next server control belongs: txtSubject after the first range,
            ' txtDescription after the second, and so on.
            __ctrl1 = Me.__BuildControltxtSubject()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(749, 465, True))
            __ctrl2 = Me.__BuildControltxtDescription()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1214, 443, True))
            ' The sharing and status dropdowns sit between the third and fourth resource ranges
            ' and between the fourth and fifth.
            __ctrl3 = Me.__BuildControlcmbSharedType()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1657, 440, True))
            __ctrl4 = Me.__BuildControlcmbStatus()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2097, 682, True))
            ' The attach-button div and the attachment table both come after the last resource
            ' range of this div. Whitespace literals fill the gaps around them.
            __ctrl5 = Me.__BuildControldivAttachmentbutton()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            __ctrl6 = Me.__BuildControltbAttachFile()
            __parser.AddParsedSubObject(__ctrl6)
            ' This closing tag closes an element opened in the resource ranges above.
            ' divNewDocument itself writes its own end tag after this literal.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                            "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control61() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "style1")
            ' NoWrap keeps the "Type" caption on one line inside its 40% cell.
            __ctrl.NoWrap = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Type" & vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control64() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Images"
            __ctrl.Value = "1"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control65() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Videos"
            __ctrl.Value = "2"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control66() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Audio"
            __ctrl.Value = "3"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control67() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Pdf"
            __ctrl.Value = "4"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control68() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Presentations"
            __ctrl.Value = "5"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control69() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Documents"
            __ctrl.Value = "6"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control70() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Flash"
            __ctrl.Value = "7"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control63(ByVal __ctrl As ListItemCollection)
            Dim __ctrl1 As ListItem = Me.__BuildControl__control64()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ListItem = Me.__BuildControl__control65()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As ListItem = Me.__BuildControl__control66()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As ListItem = Me.__BuildControl__control67()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As ListItem = Me.__BuildControl__control68()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As ListItem = Me.__BuildControl__control69()
            __ctrl.Add(__ctrl6)
            Dim __ctrl7 As ListItem = Me.__BuildControl__control70()
            __ctrl.Add(__ctrl7)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlcmbDocType() As DropDownList
            Dim __ctrl As DropDownList
            __ctrl = New DropDownList()
            Me.cmbDocType = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            ' Two classes are set, TableData and Mandatory, so both stylesheet rules apply to this
            ' dropdown.
            __ctrl.CssClass = "TableData Mandatory"
            ' The 100% width is measured against the dropdown's own cell, which is 20% of the
            ' table.
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100%;")
            __ctrl.ID = "cmbDocType"
            ' Values 1 to 7 mirror cmbDocumentType (Images=1 through Flash=7) without its "0". No
            ' item is marked selected, so Images, the first item, is selected on a new document.
            Me.__BuildControl__control63(__ctrl.Items)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control62() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "style2")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 20%;")
            Dim __ctrl1 As DropDownList
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl1 = Me.__BuildControlcmbDocType()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control71() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "style3")
            ' The Category caption is right-aligned so it sits next to the dropdown in the
            ' following cell.
            __ctrl.Align = "right"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 20%;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Category" & vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control74() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "File"
            ' Category values start at 2: File is "2" and Embedded Source is "3". No item has
            ' value "1", so code that reads this list sees only 2 or 3.
            __ctrl.Value = "2"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control75() As ListItem
            Dim __ctrl As ListItem
            __ctrl = New ListItem()
            __ctrl.Text = "Embedded Source"
            __ctrl.Value = "3"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control73(ByVal __ctrl As ListItemCollection)
            Dim __ctrl1 As ListItem = Me.__BuildControl__control74()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ListItem = Me.__BuildControl__control75()
            __ctrl.Add(__ctrl2)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlcmbDocCategory() As DropDownList
            Dim __ctrl As DropDownList
            __ctrl = New DropDownList()
            Me.cmbDocCategory = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = "TableData Mandatory"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100%;")
            __ctrl.ID = "cmbDocCategory"
            ' Each category change posts back. The dropdown sits inside updPanel1, whose child
            ' controls trigger async postbacks by default, so the switch is a partial update.
            __ctrl.AutoPostBack = True
            Me.__BuildControl__control73(__ctrl.Items)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control72() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableData Right")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 20%;")
            Dim __ctrl1 As DropDownList
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl1 = Me.__BuildControlcmbDocCategory()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control60(ByVal __ctrl As HtmlTableCellCollection)
            Dim __ctrl1 As HtmlTableCell = Me.__BuildControl__control61()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As HtmlTableCell = Me.__BuildControl__control62()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As HtmlTableCell = Me.__BuildControl__control71()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As HtmlTableCell = Me.__BuildControl__control72()
            __ctrl.Add(__ctrl4)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control59() As HtmlTableRow
            Dim __ctrl As HtmlTableRow
            __ctrl = New HtmlTableRow()
            ' The row's height of 25 renders as a height attribute. trFile and trLink set the same
            ' value.
            __ctrl.Height = "25"
            Me.__BuildControl__control60(__ctrl.Cells)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control77() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 40%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "style1")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("File Name" & vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlFileUpload1() As FileUpload
            Dim __ctrl As FileUpload
            __ctrl = New FileUpload()
            ' When it prerenders, FileUpload sets the form's enctype to multipart/form-data if
            ' none is set. A posted file's content is sent only when the form uses that encoding.
            Me.FileUpload1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "FileUpload1"
            __ctrl.CssClass = "Mandatory"
            ' border-box keeps the 98.5% width inclusive of padding and border. txtSource and
            ' txtFileDescription use the same rule.
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 98.5%; box-sizing: border-box;")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlhidfileName() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidfileName = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidfileName"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control78() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 55px; width: 60%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableData Right")
            ' The caption cell plus this cell's colspan of 3 covers four columns. That matches the
            ' four cells of the Type and Category row: 1 + 3 = 4.
            __ctrl.ColSpan = 3
            Dim __ctrl1 As FileUpload
            Dim __ctrl2 As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl1 = Me.__BuildControlFileUpload1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl2 = Me.__BuildControlhidfileName()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control76(ByVal __ctrl As HtmlTableCellCollection)
            Dim __ctrl1 As HtmlTableCell = Me.__BuildControl__control77()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As HtmlTableCell = Me.__BuildControl__control78()
            __ctrl.Add(__ctrl2)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControltrFile() As HtmlTableRow
            Dim __ctrl As HtmlTableRow
            __ctrl = New HtmlTableRow()
            Me.trFile = __ctrl
            __ctrl.Height = "25"
            ' trFile needs an ID because it is a server control whose visibility is switched
            ' against trLink when the category changes.
            __ctrl.ID = "trFile"
            Me.__BuildControl__control76(__ctrl.Cells)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control80() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "style1")
            ' VAlign top keeps the caption level with the first line of the three-row text area
            ' next to it.
            __ctrl.VAlign = "top"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "white-space: initial; width: 40%;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Embed Source Link" & vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControltxtSource() As HtmlTextArea
            Dim __ctrl As HtmlTextArea
            __ctrl = New HtmlTextArea()
            Me.txtSource = __ctrl
            __ctrl.Name = "txtSource"
            __ctrl.Rows = 3
            __ctrl.ID = "txtSource"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98.5%; box-sizing: border-box; resize: none;")
            __ctrl.Cols = 20
            ' Unlike the other text areas, the embed source sets no maxlength.
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control81() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 55px; width: 60%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableData Right")
            ' The same 1 + 3 column split as in trFile keeps the embed-source box aligned with the
            ' file picker above it.
            __ctrl.ColSpan = 3
            Dim __ctrl1 As HtmlTextArea
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl1 = Me.__BuildControltxtSource()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control79(ByVal __ctrl As HtmlTableCellCollection)
            Dim __ctrl1 As HtmlTableCell = Me.__BuildControl__control80()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As HtmlTableCell = Me.__BuildControl__control81()
            __ctrl.Add(__ctrl2)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControltrLink() As HtmlTableRow
            Dim __ctrl As HtmlTableRow
            __ctrl = New HtmlTableRow()
            Me.trLink = __ctrl
            __ctrl.Height = "25"
            __ctrl.ID = "trLink"
            ' File (value 2) is the first item in cmbDocCategory and so is selected by default,
            ' which matches trFile shown and trLink hidden at start. A category switch has to flip
            ' both rows on the server.
            __ctrl.Visible = False
            Me.__BuildControl__control79(__ctrl.Cells)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control84() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "style1")
            ' The Description caption is top-aligned against the multi-row text area, the same way
            ' as the embed-source caption.
            __ctrl.VAlign = "top"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Description" & vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControltxtFileDescription() As HtmlTextArea
            Dim __ctrl As HtmlTextArea
            __ctrl = New HtmlTextArea()
            Me.txtFileDescription = __ctrl
            __ctrl.Name = "txtFileDescription"
            __ctrl.Rows = 3
            __ctrl.ID = "txtFileDescription"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98.5%; resize: none; box-sizing: border-box;")
            ' The 100-character limit on the file description is also browser-side only.
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "100")
            __ctrl.Cols = 20
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control85() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableData Right")
            ' This cell spans three columns, so the description row also covers the table's four
            ' columns.
            __ctrl.ColSpan = 3
            Dim __ctrl1 As HtmlTextArea
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl1 = Me.__BuildControltxtFileDescription()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control83(ByVal __ctrl As HtmlTableCellCollection)
            Dim __ctrl1 As HtmlTableCell = Me.__BuildControl__control84()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As HtmlTableCell = Me.__BuildControl__control85()
            __ctrl.Add(__ctrl2)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control82() As HtmlTableRow
            Dim __ctrl As HtmlTableRow
            __ctrl = New HtmlTableRow()
            Me.__BuildControl__control83(__ctrl.Cells)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControllblAllowedTypes() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            ' No Text is set here, so the label renders as an empty span until server code assigns
            ' its text.
            Me.lblAllowedTypes = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblAllowedTypes"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "color: black;")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControllblMaxFileSize() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.lblMaxFileSize = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            ' lblMaxFileSize likewise renders empty unless server code sets its Text. The br
            ' literal between the two labels puts it on its own line.
            __ctrl.ID = "lblMaxFileSize"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "color: black;")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control88() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            ' The two cells of this footer row each span two columns: the labels on the left and
            ' the buttons on the right, 2 + 2 = 4.
            __ctrl.ColSpan = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 45px; vertical-align: bottom;")
            Dim __ctrl1, __ctrl2 As Label
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl1 = Me.__BuildControllblAllowedTypes()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                                            "))
            __ctrl2 = Me.__BuildControllblMaxFileSize()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlhdnMaxFileSize() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            ' The value is empty when first rendered. Like the other hidden inputs, it posts back
            ' whatever the browser holds.
            Me.hdnMaxFileSize = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnMaxFileSize"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlbtCancel() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btCancel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            ' With UseSubmitBehavior False, Close posts through __doPostBack. It sits inside the
            ' panel and is not a PostBackTrigger, so its postback is async.
            __ctrl.UseSubmitBehavior = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ' Both buttons float right, and btCancel comes first in the markup. Close therefore
            ' ends up rightmost, and Add sits to its left with a 5px gap.
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "float: right;")
            __ctrl.ID = "btCancel"
            __ctrl.Text = "Close"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlbtAdd() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btAdd = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            ' btAdd is a real submit input. Its full postback comes from the PostBackTrigger, not
            ' from this setting.
            __ctrl.UseSubmitBehavior = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "float: right; margin-right: 5px;")
            __ctrl.ID = "btAdd"
            __ctrl.Text = "Add"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control89() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            __ctrl.ColSpan = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: bottom;")
            Dim __ctrl1 As HtmlInputHidden
            Dim __ctrl2, __ctrl3 As Button
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl1 = Me.__BuildControlhdnMaxFileSize()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl2 = Me.__BuildControlbtCancel()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl3 = Me.__BuildControlbtAdd()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control87(ByVal __ctrl As HtmlTableCellCollection)
            Dim __ctrl1 As HtmlTableCell = Me.__BuildControl__control88()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As HtmlTableCell = Me.__BuildControl__control89()
            __ctrl.Add(__ctrl2)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control86() As HtmlTableRow
            Dim __ctrl As HtmlTableRow
            __ctrl = New HtmlTableRow()
            Me.__BuildControl__control87(__ctrl.Cells)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control58(ByVal __ctrl As HtmlTableRowCollection)
            ' Rows render in this order: the Type and Category row, trFile, trLink, the
            ' description row, then the footer with the labels and buttons. Only one of trFile and
            ' trLink is visible at a time.
            Dim __ctrl1 As HtmlTableRow = Me.__BuildControl__control59()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As HtmlTableRow = Me.__BuildControltrFile()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As HtmlTableRow = Me.__BuildControltrLink()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As HtmlTableRow = Me.__BuildControl__control82()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As HtmlTableRow = Me.__BuildControl__control86()
            __ctrl.Add(__ctrl5)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlTable1() As HtmlTable
            Dim __ctrl As HtmlTable
            __ctrl = New HtmlTable()
            Me.Table1 = __ctrl
            __ctrl.ID = "Table1"
            __ctrl.Width = "100%"
            __ctrl.Border = 0
            __ctrl.CellSpacing = 0
            ' This table sets CellPadding to 5 while the attachment table uses 0, so form cells
            ' get 5px of padding on every side.
            __ctrl.CellPadding = 5
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "background-color: #f9f9f9;")
            Me.__BuildControl__control58(__ctrl.Rows)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControldivAttach() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.divAttach = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divAttach"
            ' The attachment form is likewise absent from the HTML until server code makes it
            ' visible.
            __ctrl.Visible = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "color: black;")
            Dim __ctrl1 As HtmlTable
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' The attachment form starts with the resource range at 2779, directly after the
            ' editor's last range, which ends there.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2779, 665, True))
            __ctrl1 = Me.__BuildControlTable1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlDivEduDocuments() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.DivEduDocuments = __ctrl
            __ctrl.ID = "DivEduDocuments"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-bottom: 0px; height: 100%; width: 100%;")
            ' True is already the default. The explicit setting means the inner listing div is
            ' rendered whenever its parent divDocumentsData is.
            __ctrl.Visible = True
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' The div holds only whitespace here, so it renders empty unless something fills it
            ' after the tree is built.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControldivDocumentsData() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.divDocumentsData = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divDocumentsData"
            ' The listing starts visible and the editor and attachment form start hidden, so a
            ' first load shows search results.
            __ctrl.Visible = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; height: 100%; box-sizing: border-box;")
            Dim __ctrl1 As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3444, 285, True))
            __ctrl1 = Me.__BuildControlDivEduDocuments()
            __parser.AddParsedSubObject(__ctrl1)
            ' These closing tags close the td, tr and table opened in the 3444 resource range.
            ' divDocumentsData writes its own end tag after them.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </table>" & vbCrLf & "                            "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlbtnCloseDoc() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btnCloseDoc = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnCloseDoc"
            __ctrl.Text = "Cancel [Alt+C]"
            ' Like Close in the attachment form, this Cancel button posts through __doPostBack,
            ' which makes its postback async inside the panel.
            __ctrl.UseSubmitBehavior = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px;")
            ' AccessKey C matches the "[Alt+C]" in the text, so change both together.
            __ctrl.AccessKey = "C"
            ' Close starts hidden to match the listing view, and it has to be shown together with
            ' the editor.
            __ctrl.Visible = False
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlbtnSave() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btnSave = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnSave"
            __ctrl.Text = "Save [Alt+S]"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px;")
            ' UseSubmitBehavior True renders a real submit input, so a browser may use it when
            ' Enter submits the form.
            __ctrl.UseSubmitBehavior = True
            ' AccessKey S matches the "[Alt+S]" in the text, so change both together.
            __ctrl.AccessKey = "S"
            ' Save also starts hidden with the listing view. Its visibility has to change together
            ' with Close.
            __ctrl.Visible = False
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlbtnFetchData() As HtmlInputButton
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            Me.btnFetchData = __ctrl
            ' btnFetchData has an ID and a Me field, so its ServerClick can be handled on the
            ' server even though nobody sees the button.
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnFetchData"
            ' The button is hidden with CSS rather than Visible=False, so the input is still
            ' rendered and script can click it.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim __ctrl1 As HtmlInputText
            Dim __ctrl2, __ctrl3 As Button
            Dim __ctrl4 As HtmlInputButton
            Dim __ctrl5, __ctrl6 As DropDownList
            Dim __ctrl7 As HtmlInputButton
            Dim __ctrl8, __ctrl9 As HtmlInputHidden
            Dim __ctrl10, __ctrl11, __ctrl12 As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' The panel content opens with the resource range starting at 3729, which comes right
            ' after the listing range that ends there.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3729, 907, True))
            __ctrl1 = Me.__BuildControltxtEduDocSearch()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            ' The search row's controls are added in visual order: the search box, the type
            ' filter, the share filter, then New Document.
            __ctrl5 = Me.__BuildControlcmbDocumentType()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            __ctrl6 = Me.__BuildControlcmbShareTypes()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            __ctrl7 = Me.__BuildControlbtnNewDoc()
            __parser.AddParsedSubObject(__ctrl7)
            ' ContentDiv is plain markup inside a literal, not a server control, so server code
            ' cannot reach or hide it. Its fixed 400px height with overflow: auto makes long
            ' content scroll inside it.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                        </div>" & vbCrLf & vbCrLf & "                        <div id=""ContentDiv"" style=""width: 100%; height: 400px; box-sizing: border-box; margin-top: 3px; overflow: auto;"" class=""LGBorder LGShadow"">" & vbCrLf & "                            "))
            ' The two serial-number hidden fields sit outside all three view divs. They are
            ' rendered, and posted back, whichever view is visible.
            __ctrl8 = Me.__BuildControlhidSerialNo()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            __ctrl9 = Me.__BuildControlhidSerialNoDoc()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            ' The three views, editor, attachment form and listing, are siblings inside
            ' ContentDiv. Switching views means changing their Visible flags on the server.
            __ctrl10 = Me.__BuildControldivNewDocument()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            "))
            __ctrl11 = Me.__BuildControldivAttach()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            __ctrl12 = Me.__BuildControldivDocumentsData()
            __parser.AddParsedSubObject(__ctrl12)
            ' The panel content ranges continue 3729+907=4636, 4636+609=5245 and 5245+885=6130,
            ' which is exactly where the render method's first range begins.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4636, 609, True))
            ' Close and Save come after the view divs, in the range of panel content that ends
            ' with btnFetchData. They are refreshed by the same partial updates as the views.
            __ctrl2 = Me.__BuildControlbtnCloseDoc()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            __ctrl3 = Me.__BuildControlbtnSave()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            ' btnFetchData is the last server control in the panel, followed only by the closing
            ' resource range at 5245.
            __ctrl4 = Me.__BuildControlbtnFetchData()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5245, 885, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control91() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger
            __ctrl = New AsyncPostBackTrigger()
            ' btnNewDoc is an HtmlInputButton of type button. Its ServerClick postback is sent as
            ' a partial update through this trigger.
            __ctrl.ControlID = "btnNewDoc"
            ' The event name is checked against the control when the trigger initializes. A name
            ' the control does not expose raises an error instead of being silently ignored.
            __ctrl.EventName = "ServerClick"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control92() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger
            __ctrl = New AsyncPostBackTrigger()
            ' cmbSharedType has no AutoPostBack. Its SelectedIndexChanged is therefore raised only
            ' on the next postback caused by some other control.
            __ctrl.ControlID = "cmbSharedType"
            ' cmbSharedType is inside the panel's own content, so the trigger names it by its ID
            ' within the panel's naming container.
            __ctrl.EventName = "SelectedIndexChanged"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control93() As PostBackTrigger
            Dim __ctrl As PostBackTrigger
            __ctrl = New PostBackTrigger()
            ' btAdd forces a full postback. A FileUpload's posted file is not sent by an async
            ' UpdatePanel postback, so an attach through btAdd inside the panel would otherwise
            ' arrive without the file.
            __ctrl.ControlID = "btAdd"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control90(ByVal __ctrl As UpdatePanelTriggerCollection)
            ' The triggers are added as a collection. Two are async and one is full, and the order
            ' of addition does not affect which postbacks they match.
            Dim __ctrl1 As AsyncPostBackTrigger = Me.__BuildControl__control91()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As AsyncPostBackTrigger = Me.__BuildControl__control92()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As PostBackTrigger = Me.__BuildControl__control93()
            __ctrl.Add(__ctrl3)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlupdPanel1() As UpdatePanel
            Dim __ctrl As UpdatePanel
            __ctrl = New UpdatePanel()
            Me.updPanel1 = __ctrl
            ' Everything the panel refreshes is built in __BuildControl__control3. Each partial
            ' postback re-renders the search bar, the editor, the attachment form and the footer
            ' buttons together.
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
            __ctrl.ID = "updPanel1"
            ' In Conditional mode the panel refreshes only for its own triggers and for postbacks
            ' from controls inside it. Async postbacks elsewhere on the page leave it untouched.
            __ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
            ' The triggers are added after UpdateMode is set, and all three name controls built
            ' inside this panel's own template.
            Me.__BuildControl__control90(__ctrl.Triggers)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlform1() As HtmlForm
            Dim __ctrl As HtmlForm
            __ctrl = New HtmlForm()
            ' The page has this single server form. Every postback control above lives inside it
            ' through the UpdatePanel.
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            Dim __ctrl1 As ScriptManager
            Dim __ctrl2 As UpdateProgress
            Dim __ctrl3 As UpdatePanel
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' The form's children, in order, are the ScriptManager, the UpdateProgress and the
            ' UpdatePanel, with whitespace literals between them.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            ' The ScriptManager must come before the UpdateProgress and UpdatePanel in the tree,
            ' because both look for it when they initialize.
            __ctrl1 = Me.__BuildControlScriptManager1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            __ctrl2 = Me.__BuildControlupdateProgress1()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            __ctrl3 = Me.__BuildControlupdPanel1()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControlTree(ByVal __ctrl As emr_patienteducation_aspx)
            ' Culture is set before any control is built. The data-binding handlers below format
            ' with CurrentCulture, so dates and numbers in the grid follow the culture chosen
            ' here.
            Me.InitializeCulture()
            ' The form is the only control added to the page. All markup before and after it is
            ' written by __Render__control1.
            Dim __ctrl1 As HtmlForm = Me.__BuildControlform1()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' __ctrl is the page itself, since FrameworkInitialize calls this method with Me. The
            ' form therefore becomes Controls(0), which the render method relies on.
            __parser.AddParsedSubObject(__ctrl1)
            ' The page renders through __Render__control1 instead of walking its Controls
            ' collection. All markup outside the form therefore comes from that method and nowhere
            ' else.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        ''' <summary>
        ''' parameterContainer is the page the render delegate was set on. The method writes the
        ''' resource text, the two encoded request values, the form and the closing tags, in that
        ''' order.
        ''' </summary>
        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            ' The markup outside the form comes from the string resource in three back-to-back
            ' byte ranges: 6130+8705=14835, 14835+6261=21096, 21096+2503=23599. Each range starts
            ' where the one before it ends. These offsets, and the ones in the
            ' CreateResourceBasedLiteralControl calls, are only valid together with the resource
            ' they were cut from.
            Me.WriteUTF8ResourceString(__w, 6130, 8705, True)
            ' JavaScriptStringEncode escapes quotes, backslashes and control characters but adds
            ' no surrounding quotes. The value is a script string literal only if the neighbouring
            ' resource text supplies those quotes. A missing DoCode parameter makes Request return
            ' Nothing, which encodes to an empty string. Request("...") checks the query string
            ' first, then form, cookies and server variables, so a same-named form field is used
            ' when the query string has no value.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            ' The second range starts at 14835, where the first ended. Nothing sits between the
            ' DoCode value and this text.
            Me.WriteUTF8ResourceString(__w, 14835, 6261, True)
            ' The same encoding and lookup order apply to Popup. It is written between the second
            ' and third resource ranges.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Popup")))
            ' The third range ends at 23599 and is followed directly by the form's markup.
            Me.WriteUTF8ResourceString(__w, 21096, 2503, True)
            ' Controls(0) is the form, the only child added in __BuildControlTree. Any control
            ' inserted ahead of it would be rendered here in place of the form.
            parameterContainer.Controls(0).RenderControl(__w)
            ' Nothing after the form is rendered except these closing tags.
            __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base initialization runs first, before the resource pointer is set and the tree
            ' is built on top of it.
            MyBase.FrameworkInitialize()
            ' The resource pointer has to be set before the tree is built. Every
            ' CreateResourceBasedLiteralControl call inside the tree reads from this resource.
            Me.SetStringResourcePointer(emr_patienteducation_aspx.__stringResource, 0)
            ' Controls are built inside FrameworkInitialize, so the whole tree exists before Init,
            ' view state loading or postback data processing begins.
            Me.__BuildControlTree(Me)
            ' These dependencies tie the cached page type to the .aspx and .aspx.vb listed in the
            ' constructor, so editing either file makes the page rebuild.
            Me.AddWrappedFileDependencies(emr_patienteducation_aspx.__fileDependencies)
            ' ValidateInput marks Form, QueryString and Cookies to be checked when they are first
            ' read. The Request("DoCode") and Request("Popup") reads during render can then raise
            ' HttpRequestValidationException for values the request validator flags.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 938828370
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' The override only calls the base ProcessRequest, which runs the full page lifecycle,
            ' FrameworkInitialize included, for this request.
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
