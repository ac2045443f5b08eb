' Builds the server-side control tree of a page where a user picks a from/to date range and a
' Requested or Approved option, presses Show, and gets a row list with one checkbox per row plus
' Save and Close buttons. FrameworkInitialize points the page at a shared string resource and then
' calls __BuildControlTree. That method builds the head, then the form: ScriptManager,
' UpdateProgress, and an outer UpdatePanel that holds the filter table and an inner UpdatePanel
' with two repeaters. Each repeater row is assembled from static markup slices interleaved with
' values filled by DataBinding handlers from the row's data item when the page's other code binds
' a repeater. Static state (the string resource and the file dependency list) is loaded by the
' first instance and reused by later ones.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Page class whose controls are declared in the base type and assigned here.
    ''' IRequiresSessionState gives its requests read/write access to session state.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class mrd_mrd_emrrequestapproval_aspx
        Inherits Global.MRD_MRD_EmrRequestApproval
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared across all instances in the application domain. The first constructor sets it
        ''' after loading the resource and dependency list, so later constructors skip that work.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' String resource holding the long runs of static markup. Every
        ''' CreateResourceBasedLiteralControl call below reads a slice of it by offset and length,
        ''' after FrameworkInitialize has set the pointer to it.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the two source paths. It is built once in the constructor and added to
        ''' each response in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            ' Set before the shared initialisation because ReadStringResource and the dependency
            ' paths are tied to this virtual path.
            Me.AppRelativeVirtualPath = "~/MRD/MRD_EmrRequestApproval.aspx"
            ' Check-then-set guard, so the resource read and dependency wrapping normally happen
            ' only on the first page instance.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' VB array bounds are inclusive, so dependencies(1) holds two elements: the markup
                ' file and its code file.
                Dim dependencies(1) As String
                dependencies(0) = "~/MRD/MRD_EmrRequestApproval.aspx"
                dependencies(1) = "~/MRD/MRD_EmrRequestApproval.aspx.vb"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is in seconds, so 30,000,000 allows about 347 days (30,000,000 /
            ' 86,400). It is set on every instance, not only inside the one-time block. ASP.NET
            ' applies it only when debug compilation is off.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means handlers such as Page_Load in the base class are not bound by
        ''' naming convention. They run only if wired explicitly, for example with Handles clauses.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlTitle
            Dim result As HtmlTitle
            Dim ctl As HtmlTitle = New HtmlTitle()
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim result As HtmlLink
            Dim ctl As HtmlLink = New HtmlLink()
            ctl.Href = "../css/EMRStyle.css"
            CType(ctl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text/css")
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim result As HtmlLink
            Dim ctl As HtmlLink = New HtmlLink()
            ctl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim result As HtmlLink
            Dim ctl As HtmlLink = New HtmlLink()
            ctl.Href = "../css/EMRPatientRecord.css"
            CType(ctl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text/css")
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim result As HtmlHead
            Dim ctl As HtmlHead = New HtmlHead("head")
            ' Stores the instance in the page's Head1 member so other page code can reach it. Each
            ' builder below does the same for its named control.
            Head1 = ctl
            ctl.ID = "Head1"
            Dim titleCtl As HtmlTitle = __BuildControl__control2()
            Dim styleLink, jqueryLink, recordLink As HtmlLink
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(titleCtl)
            styleLink = __BuildControl__control3()
            parser.AddParsedSubObject(styleLink)
            jqueryLink = __BuildControl__control4()
            parser.AddParsedSubObject(jqueryLink)
            recordLink = __BuildControl__control5()
            parser.AddParsedSubObject(recordLink)
            ' Reads characters 0 to 7100 of the string resource (offset 0, length 7101). The
            ' resource slices are consecutive: the next slice starts at offset 7101, then 9860,
            ' 12756, 13069 and 13373. Resizing any slice shifts every later offset.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 7101, True))
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim result As ScriptManager
            Dim ctl As ScriptManager = New ScriptManager()
            ScriptManager1 = ctl
            ctl.ID = "ScriptManager1"
            ' Without partial rendering, postbacks from inside the UpdatePanels would reload the
            ' whole page instead of refreshing only the panels.
            ctl.EnablePartialRendering = True
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"" style=""top: 4px"">" & vbCrLf & "                Working...Please Wait...</div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlupdateProgress1() As UpdateProgress
            Dim result As UpdateProgress
            Dim ctl As UpdateProgress = New UpdateProgress()
            updateProgress1 = ctl
            ' The template is a delegate to the builder method. The markup is created each time
            ' the UpdateProgress instantiates the template, not here.
            ctl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control6))
            ctl.ID = "updateProgress1"
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width:7%;text-align:right;")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                  From Date" & vbCrLf & "                             "))
            result = cell
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtReqFrom() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctl As HtmlInputText = New HtmlInputText()
            txtReqFrom = ctl
            ctl.Name = "txtReqFrom"
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text")
            ctl.ID = "txtReqFrom"
            ctl.MaxLength = 10
            CType(ctl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            CType(ctl, IAttributeAccessor).SetAttribute("style", "width:80%;margin-left:10px;")
            ' Read-only, so the user cannot type into the box directly. Its value has to be set in
            ' the browser by something other than typing.
            CType(ctl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 16.5%;text-align:left;")
            Dim input As HtmlInputText
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                   "))
            input = __BuildControltxtReqFrom()
            parser.AddParsedSubObject(input)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            result = cell
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width:6%;text-align:right;")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                       To Date" & vbCrLf & "                             "))
            result = cell
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtReqTo() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctl As HtmlInputText = New HtmlInputText()
            txtReqTo = ctl
            ctl.Name = "txtReqTo"
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text")
            ctl.ID = "txtReqTo"
            ctl.MaxLength = 10
            CType(ctl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            CType(ctl, IAttributeAccessor).SetAttribute("style", "width:80%;margin-left:10px;")
            CType(ctl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width:16.5%;text-align:left;")
            Dim input As HtmlInputText
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                  "))
            input = __BuildControltxtReqTo()
            parser.AddParsedSubObject(input)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                             "))
            result = cell
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControloptReq() As HtmlInputRadioButton
            Dim result As HtmlInputRadioButton
            Dim ctl As HtmlInputRadioButton = New HtmlInputRadioButton()
            optReq = ctl
            CType(ctl, IAttributeAccessor).SetAttribute("type", "radio")
            CType(ctl, IAttributeAccessor).SetAttribute("class", "opt")
            ctl.ID = "optReq"
            ctl.Name = "optop"
            ctl.Checked = True
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: left;width:9%;")
            Dim radio As HtmlInputRadioButton
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            radio = __BuildControloptReq()
            parser.AddParsedSubObject(radio)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Requested" & vbCrLf & "                            "))
            result = cell
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControloptAprv() As HtmlInputRadioButton
            Dim result As HtmlInputRadioButton
            Dim ctl As HtmlInputRadioButton = New HtmlInputRadioButton()
            optAprv = ctl
            CType(ctl, IAttributeAccessor).SetAttribute("type", "radio")
            CType(ctl, IAttributeAccessor).SetAttribute("class", "opt")
            ctl.ID = "optAprv"
            ctl.Name = "optop"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "")
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: left;width:8%;")
            Dim radio As HtmlInputRadioButton
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                     "))
            radio = __BuildControloptAprv()
            parser.AddParsedSubObject(radio)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                   Approved" & vbCrLf & "                               "))
            result = cell
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnShow() As Button
            Dim result As Button
            Dim ctl As Button = New Button()
            btnShow = ctl
            ' The theme skin is applied before the other properties are set, so values set below
            ' override anything the skin supplies.
            ctl.ApplyStyleSheetSkin(Me)
            ctl.ID = "btnShow"
            ctl.CssClass = "NewButton"
            ctl.Text = "Show [Alt+H]"
            ' Access key "h" matches the "[Alt+H]" hint in the button text. The actual modifier
            ' key depends on the browser.
            ctl.AccessKey = "h"
            CType(ctl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 110px;    margin-top:-3px; margin-bottom:-3px;")
            ' With submit behaviour off, the button renders as type="button" and posts back
            ' through script. Pressing Enter in a text box does not activate it the way a submit
            ' button would be.
            ctl.UseSubmitBehavior = False
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width:12.5%;    text-align: center;")
            Dim showButton As Button
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                    "))
            showButton = __BuildControlbtnShow()
            parser.AddParsedSubObject(showButton)
            parser.AddParsedSubObject(New LiteralControl("   " & vbCrLf & "                            "))
            result = cell
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width:24.5%;")
            result = cell
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As HtmlTableCellCollection)
            Dim fromLabelCell As HtmlTableCell = __BuildControl__control11()
            __ctrl.Add(fromLabelCell)
            Dim fromInputCell As HtmlTableCell = __BuildControl__control12()
            __ctrl.Add(fromInputCell)
            Dim toLabelCell As HtmlTableCell = __BuildControl__control13()
            __ctrl.Add(toLabelCell)
            Dim toInputCell As HtmlTableCell = __BuildControl__control14()
            __ctrl.Add(toInputCell)
            Dim requestedCell As HtmlTableCell = __BuildControl__control15()
            __ctrl.Add(requestedCell)
            Dim approvedCell As HtmlTableCell = __BuildControl__control16()
            __ctrl.Add(approvedCell)
            Dim buttonCell As HtmlTableCell = __BuildControl__control17()
            __ctrl.Add(buttonCell)
            Dim spacerCell As HtmlTableCell = __BuildControl__control18()
            __ctrl.Add(spacerCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlTableRow
            Dim result As HtmlTableRow
            Dim row As HtmlTableRow = New HtmlTableRow()
            __BuildControl__control10(row.Cells)
            result = row
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As HtmlTableRowCollection)
            Dim row As HtmlTableRow = __BuildControl__control9()
            __ctrl.Add(row)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControltblIp() As HtmlTable
            Dim result As HtmlTable
            Dim ctl As HtmlTable = New HtmlTable()
            tblIp = ctl
            ctl.TemplateControl = Me
            ctl.ID = "tblIp"
            CType(ctl, IAttributeAccessor).SetAttribute("class", "TableStyle")
            CType(ctl, IAttributeAccessor).SetAttribute("style", "width: 100%;margin-bottom: 0px; background-color: rgb(240, 240, 240); box-sizing: border-box;")
            ' Rows are added through the table's Rows collection, which here receives the one row
            ' built by __BuildControl__control8.
            __BuildControl__control8(ctl.Rows)
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7101, 2759, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As DataBoundLiteralControl
            Dim result As DataBoundLiteralControl
            ' Seven static strings interleaved with six bound strings. Output is static0, bound0,
            ' static1, bound1 and so on, ending with static6, so bound slot n lands right after
            ' static slot n.
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(7, 6)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                    <tr class=""RwData"" style=""width: 2%"">" & vbCrLf & "                                        <td class=""tblRwIndx"">" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%; text-align: left"">" & vbCrLf & "                                            ")
            literal.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 12%; text-align: left"">" & vbCrLf & "                                            ")
            literal.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 16%; text-align: left;text-overflow: ellipsis;"">" & vbCrLf & "                                            Dr." & vbCrLf & "                                            ")
            ' This static string ends inside an open title attribute. Static string 5 closes it
            ' with "'>", so bound slot 4 becomes the cell's tooltip and bound slot 5 its visible
            ' text.
            literal.SetStaticString(4, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 14%; text-align: left; white-space:initial;"" title='")
            literal.SetStaticString(5, "'>" & vbCrLf & "                                            ")
            literal.SetStaticString(6, vbCrLf & "                                        </td>" & vbCrLf & vbCrLf & "                                        ")
            ' The handler is attached when the template is instantiated for each item, so it runs
            ' once per row when that RepeaterItem is data-bound.
            AddHandler literal.DataBinding, AddressOf __DataBind__control22
            result = literal
            Return result
        End Function

        ''' <summary>
        ''' Fills the six bound slots of the request row from the item's data. The BindingContainer
        ''' of a control in an item template is its RepeaterItem, which supplies ItemIndex and
        ''' DataItem.
        ''' </summary>
        Public Sub __DataBind__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            ' Gives a 1-based row number from the 0-based ItemIndex: the third row (index 2) shows
            ' 3. It is formatted with the current culture, set earlier by InitializeCulture.
            literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
            ' DataItem is typed Object, so this is a late-bound call to its default indexer, and
            ' the bound data must expose columns by name. A DBNull here makes CDate throw during
            ' binding. Otherwise the date is written as two-digit day, two-digit month and
            ' four-digit year with slashes, whatever the thread culture.
            literal.SetDataBoundString(1, CDate(item.DataItem("ERD_ReqDATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
            ' Convert.ToString turns DBNull into an empty string, and HtmlEncode keeps markup
            ' characters in the value from becoming page markup.
            literal.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("Duration"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(3, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("doc_name"), CultureInfo.CurrentCulture)))
            ' The reason column is bound twice: this copy lands in the title attribute as a
            ' tooltip, and the next copy lands as the visible cell text.
            literal.SetDataBoundString(4, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("ERC_REQREASON"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(5, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("ERC_REQREASON"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As DataBoundLiteralControl
            Dim result As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.SetStaticString(0, vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control24
            result = literal
            Return result
        End Function

        Public Sub __DataBind__control24(ByVal sender As Object, ByVal e As EventArgs)
            ' Writes the HTML-encoded pt_no column into the patient-number cell's only bound slot.
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("pt_no"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnptno"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control25
            result = hidden
            Return result
        End Function

        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As EventArgs)
            ' Stores pt_no as the hidden value. Unlike the visible text, it is not passed through
            ' HtmlEncode here.
            Dim item As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            item = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("pt_no"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            cell.TemplateControl = Me
            cell.ID = "ptno"
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 10%; text-align: left")
            Dim literal As DataBoundLiteralControl = __BuildControl__control24()
            Dim hidden As HtmlInputHidden
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(literal)
            hidden = __BuildControl__control25()
            parser.AddParsedSubObject(hidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            result = cell
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As DataBoundLiteralControl
            Dim result As DataBoundLiteralControl
            ' Four static strings with three bound slots. The last static string opens the
            ' checkbox cell and leaves it for later parts to close.
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(4, 3)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        <td style=""width: 14%; text-align: left"" >" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 6%;  text-align: left"">" & vbCrLf & "                                            ")
            literal.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: left;width: 10%;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: center;width: 5%;"">" & vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control26
            result = literal
            Return result
        End Function

        ''' <summary>
        ''' Fills name, sex and age, each HTML-encoded, with DBNull rendering as empty text.
        ''' </summary>
        Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("ptName"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("ptSex"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("ptAge"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlInputCheckBox
            Dim result As HtmlInputCheckBox
            Dim check As HtmlInputCheckBox = New HtmlInputCheckBox()
            check.TemplateControl = Me
            CType(check, IAttributeAccessor).SetAttribute("type", "checkbox")
            check.ID = "ChkMark"
            result = check
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As DataBoundLiteralControl
            Dim result As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class=""hide"" style=""width:1%;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control28
            result = literal
            Return result
        End Function

        Public Sub __DataBind__control28(ByVal sender As Object, ByVal e As EventArgs)
            ' Writes ERN_SLNO as HTML-encoded text into the hidden-class cell.
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("ERN_SLNO"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnernslno"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control29
            result = hidden
            Return result
        End Function

        ''' <summary>
        ''' Copies ERN_SLNO into the hidden value, using the same column as the visible text in the
        ''' "hide" cell.
        ''' </summary>
        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            item = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("ERN_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdndocode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control30
            result = hidden
            Return result
        End Function

        ''' <summary>
        ''' Copies Do_code into the hidden value. DBNull becomes an empty string.
        ''' </summary>
        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            item = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("Do_code"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal __ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = __BuildControl__control22()
            Dim patientNoCell As HtmlTableCell
            Dim patientDetails As DataBoundLiteralControl
            Dim markCheck As HtmlInputCheckBox
            Dim serialLiteral As DataBoundLiteralControl
            Dim serialHidden, doctorHidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowStart)
            patientNoCell = __BuildControl__control23()
            parser.AddParsedSubObject(patientNoCell)
            patientDetails = __BuildControl__control26()
            parser.AddParsedSubObject(patientDetails)
            markCheck = __BuildControl__control27()
            parser.AddParsedSubObject(markCheck)
            serialLiteral = __BuildControl__control28()
            parser.AddParsedSubObject(serialLiteral)
            serialHidden = __BuildControl__control29()
            parser.AddParsedSubObject(serialHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            doctorHidden = __BuildControl__control30()
            parser.AddParsedSubObject(doctorHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control31(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </tbody> </table>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRptrpatientlist() As Repeater
            Dim result As Repeater
            Dim ctl As Repeater = New Repeater()
            Rptrpatientlist = ctl
            ctl.TemplateControl = Me
            ctl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control20))
            ctl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control21))
            ctl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control31))
            ctl.ID = "Rptrpatientlist"
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9860, 2896, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As DataBoundLiteralControl
            Dim result As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(7, 6)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                    <tr class=""RwData"">" & vbCrLf & "                                        <td class=""tblRwIndx"">" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
            literal.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
            literal.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
            literal.SetStaticString(4, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            Dr." & vbCrLf & "                                            ")
            literal.SetStaticString(5, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""white-space:initial;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(6, vbCrLf & "                                        </td>" & vbCrLf & "                                        ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control34
            result = literal
            Return result
        End Function

        ''' <summary>
        ''' Fills the approved row's six slots: row number, request date, duration, approval date,
        ''' doctor and reason.
        ''' </summary>
        Public Sub __DataBind__control34(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
            ' A DBNull request date makes CDate throw. Otherwise it is written as dd/MM/yyyy with
            ' invariant culture.
            literal.SetDataBoundString(1, CDate(item.DataItem("ERD_ReqDATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
            literal.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("Duration"), CultureInfo.CurrentCulture)))
            ' The approval date is converted the same way, so every bound approved row needs a
            ' non-null ERC_APPROVEDATE.
            literal.SetDataBoundString(3, CDate(item.DataItem("ERC_APPROVEDATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
            literal.SetDataBoundString(4, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("doc_name"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(5, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("ERC_REQREASON"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As DataBoundLiteralControl
            Dim result As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.SetStaticString(0, vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control36
            result = literal
            Return result
        End Function

        Public Sub __DataBind__control36(ByVal sender As Object, ByVal e As EventArgs)
            ' Writes the HTML-encoded pt_no column into the approved row's patient-number cell.
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("pt_no"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnptno"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control37
            result = hidden
            Return result
        End Function

        Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As EventArgs)
            ' Copies pt_no into the hidden value, not passed through HtmlEncode.
            Dim item As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            item = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("pt_no"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As HtmlTableCell
            Dim result As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            cell.TemplateControl = Me
            cell.ID = "ptno"
            Dim literal As DataBoundLiteralControl = __BuildControl__control36()
            Dim hidden As HtmlInputHidden
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(literal)
            hidden = __BuildControl__control37()
            parser.AddParsedSubObject(hidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            result = cell
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As DataBoundLiteralControl
            Dim result As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(4, 3)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
            literal.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: left;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: center;"">" & vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control38
            result = literal
            Return result
        End Function

        Public Sub __DataBind__control38(ByVal sender As Object, ByVal e As EventArgs)
            ' Fills name, sex and age, each HTML-encoded.
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("ptName"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("ptSex"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("ptAge"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As HtmlInputCheckBox
            Dim result As HtmlInputCheckBox
            Dim check As HtmlInputCheckBox = New HtmlInputCheckBox()
            check.TemplateControl = Me
            CType(check, IAttributeAccessor).SetAttribute("type", "checkbox")
            check.ID = "ChkMark"
            result = check
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As DataBoundLiteralControl
            Dim result As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class=""hide"">" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control40
            result = literal
            Return result
        End Function

        Public Sub __DataBind__control40(ByVal sender As Object, ByVal e As EventArgs)
            ' Writes ERN_SLNO as HTML-encoded text into the hidden-class cell.
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("ERN_SLNO"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnernslno"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control41
            result = hidden
            Return result
        End Function

        Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As EventArgs)
            ' Copies ERN_SLNO into the hidden value.
            Dim item As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            item = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("ERN_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdndocode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control42
            result = hidden
            Return result
        End Function

        Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As EventArgs)
            ' Copies Do_code into the hidden value.
            Dim item As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            item = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("Do_code"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal __ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = __BuildControl__control34()
            Dim patientNoCell As HtmlTableCell
            Dim patientDetails As DataBoundLiteralControl
            Dim markCheck As HtmlInputCheckBox
            Dim serialLiteral As DataBoundLiteralControl
            Dim serialHidden, doctorHidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowStart)
            patientNoCell = __BuildControl__control35()
            parser.AddParsedSubObject(patientNoCell)
            patientDetails = __BuildControl__control38()
            parser.AddParsedSubObject(patientDetails)
            markCheck = __BuildControl__control39()
            parser.AddParsedSubObject(markCheck)
            serialLiteral = __BuildControl__control40()
            parser.AddParsedSubObject(serialLiteral)
            serialHidden = __BuildControl__control41()
            parser.AddParsedSubObject(serialHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            doctorHidden = __BuildControl__control42()
            parser.AddParsedSubObject(doctorHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control43(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </tbody> </table>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRptrAprovecancel() As Repeater
            Dim result As Repeater
            Dim ctl As Repeater = New Repeater()
            RptrAprovecancel = ctl
            ctl.TemplateControl = Me
            ctl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control32))
            ctl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control33))
            ctl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control43))
            ctl.ID = "RptrAprovecancel"
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As Control)
            Dim requestRepeater, approvalRepeater As Repeater
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div id=""DivPatLst"" style=""width: 100%; background-repeat: no-repeat;"">" & vbCrLf & "                            "))
            requestRepeater = __BuildControlRptrpatientlist()
            parser.AddParsedSubObject(requestRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            approvalRepeater = __BuildControlRptrAprovecancel()
            parser.AddParsedSubObject(approvalRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As AsyncPostBackTrigger
            Dim result As AsyncPostBackTrigger
            Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            trigger.ControlID = "btnShow"
            result = trigger
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control44(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim trigger As AsyncPostBackTrigger = __BuildControl__control45()
            __ctrl.Add(trigger)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim result As UpdatePanel
            Dim ctl As UpdatePanel = New UpdatePanel()
            UpdatePanel1 = ctl
            ctl.TemplateControl = Me
            ctl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control19))
            ctl.ID = "UpdatePanel1"
            ' Triggers are added after the content template is set. Both are only stored at this
            ' point and take effect when the panel runs in the page lifecycle.
            __BuildControl__control44(ctl.Triggers)
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSave1() As HtmlInputButton
            Dim result As HtmlInputButton
            Dim ctl As HtmlInputButton = New HtmlInputButton()
            btnSave1 = ctl
            ctl.TemplateControl = Me
            ctl.ID = "btnSave1"
            CType(ctl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctl, IAttributeAccessor).SetAttribute("type", "button")
            CType(ctl, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 110px;")
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As Control)
            Dim filterTable As HtmlTable
            Dim listPanel As UpdatePanel
            Dim saveButton As HtmlInputButton
            Dim parser As IParserAccessor = __ctrl
            ' Resource characters 12756 to 13068 (offset 12756, length 313), continuing from the
            ' approved-list header slice.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12756, 313, True))
            filterTable = __BuildControltblIp()
            parser.AddParsedSubObject(filterTable)
            ' Closes a div and opens divContent, which holds the lists. Its 70% height is relative
            ' to its container.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     </div>" & vbCrLf & vbCrLf & "                      <div id=""divContent"" class=""LGBorder LGShadow"" style=""height: 70%; width: 100%; padding: 0px; margin-top:3px; box-sizing: border-box;"">" & vbCrLf & "                "))
            listPanel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(listPanel)
            ' Resource characters 13069 to 13372 (offset 13069, length 304). The next slice starts
            ' at 13373.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13069, 304, True))
            saveButton = __BuildControlbtnSave1()
            parser.AddParsedSubObject(saveButton)
            ' The Close button is plain markup, not a server control, so server code cannot
            ' reference btnwindowClose. Only client-side script can act on it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     <button type=""button"" id=""btnwindowClose"" class=""NewButton"" style=""height: 30px; width: 110px;"" accesskey=""O"">" & vbCrLf & "                    Close [Alt+O]</button>" & vbCrLf & "                </div>" & vbCrLf & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel2() As UpdatePanel
            Dim result As UpdatePanel
            Dim ctl As UpdatePanel = New UpdatePanel()
            UpdatePanel2 = ctl
            ctl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control7))
            ctl.ID = "UpdatePanel2"
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlfrmEmrreqAproval() As HtmlForm
            Dim result As HtmlForm
            Dim ctl As HtmlForm = New HtmlForm()
            frmEmrreqAproval = ctl
            ctl.ID = "frmEmrreqAproval"
            Dim scriptManagerCtl As ScriptManager
            Dim progressCtl As UpdateProgress
            Dim mainPanel As UpdatePanel
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            scriptManagerCtl = __BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManagerCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            progressCtl = __BuildControlupdateProgress1()
            parser.AddParsedSubObject(progressCtl)
            ' Resource characters 13373 to 13933 (offset 13373, length 561), the last slice,
            ' placed between the progress indicator and the main panel.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13373, 561, True))
            mainPanel = __BuildControlUpdatePanel2()
            parser.AddParsedSubObject(mainPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            result = ctl
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As mrd_mrd_emrrequestapproval_aspx)
            InitializeCulture()
            Dim headCtl As HtmlHead
            Dim formCtl As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            ' Document type declaration and opening html tag, emitted as a literal before the
            ' head.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            headCtl = __BuildControlHead1()
            parser.AddParsedSubObject(headCtl)
            ' Head and form are added between these literals, so the page renders head, body, form
            ' and closing tags in this order.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            formCtl = __BuildControlfrmEmrreqAproval()
            parser.AddParsedSubObject(formCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Must precede __BuildControlTree, because every CreateResourceBasedLiteralControl
            ' call reads its slice through this pointer.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            ' Adds the shared, pre-wrapped dependency list, the two page paths, to this request's
            ' response.
            AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so potentially dangerous values in form, query string
            ' or cookie data raise an error when that data is first read.
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1089546931
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
