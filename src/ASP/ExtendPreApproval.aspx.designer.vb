Option Explicit On

Imports System.Collections.Specialized
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class insurance_extendpreapproval_aspx
        Inherits Global.NS_DailyVisitEntry
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Insurance/ExtendPreApproval.aspx"
            If Not insurance_extendpreapproval_aspx.__initialized Then
                insurance_extendpreapproval_aspx.__stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/Insurance/ExtendPreApproval.aspx"
                dependencies(1) = "~/Insurance/ExtendPreApproval.aspx.vb"
                insurance_extendpreapproval_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                insurance_extendpreapproval_aspx.__initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()> _
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim __ctrl As New ScriptManager()
            Me.ScriptManager1 = __ctrl
            __ctrl.ID = "ScriptManager1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control4(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""divLoadStatus"">" & vbCrLf & "                            Processing.. Please Wait...</div>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlUpdateProgress1() As UpdateProgress
            Dim __ctrl As New UpdateProgress()
            Me.UpdateProgress1 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control4))
            __ctrl.ID = "UpdateProgress1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtPtNo() As TextBox
            Dim __ctrl As New TextBox()
            Me.txtPtNo = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtPtNo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", " width: 90%;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtPatName() As TextBox
            Dim __ctrl As New TextBox()
            Me.txtPatName = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtPatName"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", " width: 90%;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtFDate() As TextBox
            Dim __ctrl As New TextBox()
            Me.txtFDate = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtFDate"
            __ctrl.Width = New Unit(90.0R, UnitType.Percentage)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtTDate() As TextBox
            Dim __ctrl As New TextBox()
            Me.txtTDate = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtTDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", " width: 90%;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnSearch() As Button
            Dim __ctrl As New Button()
            Me.btnSearch = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnSearch"
            __ctrl.AccessKey = "R"
            __ctrl.CssClass = "NewButton"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px;height:30px;")
            __ctrl.Text = "Search[Alt+R]"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control5(ByVal __ctrl As PagerSettings)
            __ctrl.FirstPageText = "First"
            __ctrl.LastPageText = "Last"
            __ctrl.NextPageText = "Prev."
            __ctrl.PreviousPageText = "Last"
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control6(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "pgr"
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control9(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Center
            __ctrl.CssClass = "HDRCENTER"
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control10(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Center
            __ctrl.CssClass = ""
            __ctrl.Width = New Unit(5.0R, UnitType.Pixel)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control8() As BoundField
            Dim __ctrl As New BoundField()
            __ctrl.DataField = "SLNO"
            __ctrl.HeaderText = "Sl#"
            Me.__BuildControl__control9(__ctrl.HeaderStyle)
            Me.__BuildControl__control10(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control12(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "HDRLEFT"
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control13(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = ""
            __ctrl.Width = New Unit(9.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control11() As BoundField
            Dim __ctrl As New BoundField()
            __ctrl.DataField = "PatientNo"
            __ctrl.HeaderText = "Patient ID"
            Me.__BuildControl__control12(__ctrl.HeaderStyle)
            Me.__BuildControl__control13(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control16() As Label
            Dim __ctrl As New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label1"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control16
            Return __ctrl
        End Function

        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            If Me.Page.GetDataItem() IsNot Nothing Then
                target.Text = Global.System.Web.HttpUtility.HtmlEncode(Global.System.Convert.ToString(Me.Eval("PatientName"), Global.System.Globalization.CultureInfo.CurrentCulture))
            End If
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control17() As Label
            Dim __ctrl As New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label2"
            __ctrl.CssClass = "UserName span1"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("E"))
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control17
            Return __ctrl
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Visible = Global.System.Convert.ToBoolean(IIf(Me.Eval("ExtendStatus") = "E", True, False))
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control15(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim __ctrl1 As Label = Me.__BuildControl__control16()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim __ctrl2 As Label = Me.__BuildControl__control17()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Public Function __ExtractValues__control15(ByVal __container As Control) As IOrderedDictionary
            Dim Label1 As Label = CType(__container.FindControl("Label1"), Label)
            Dim __table As New OrderedDictionary()
            If Label1 IsNot Nothing Then
                __table("PatientName") = Label1.Text
            End If
            Return __table
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control19() As TextBox
            Dim __ctrl As New TextBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TextBox2"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control19
            Return __ctrl
        End Function

        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As TextBox = CType(sender, TextBox)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            If Me.Page.GetDataItem() IsNot Nothing Then
                target.Text = Global.System.Convert.ToString(Me.Eval("PatientName"), Global.System.Globalization.CultureInfo.CurrentCulture)
            End If
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control18(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim __ctrl1 As TextBox = Me.__BuildControl__control19()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Public Function __ExtractValues__control18(ByVal __container As Control) As IOrderedDictionary
            Dim TextBox2 As TextBox = CType(__container.FindControl("TextBox2"), TextBox)
            Dim __table As New OrderedDictionary()
            If TextBox2 IsNot Nothing Then
                __table("PatientName") = TextBox2.Text
            End If
            Return __table
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control20(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "HDRLEFT wrap"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control21(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Width = New Unit(9.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control14() As TemplateField
            Dim __ctrl As New TemplateField()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control15), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control15))
            __ctrl.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control18), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control18))
            __ctrl.HeaderText = "Patient Name"
            Me.__BuildControl__control20(__ctrl.HeaderStyle)
            Me.__BuildControl__control21(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control23(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Right
            __ctrl.CssClass = "thRight"
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control24(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Right
            __ctrl.CssClass = ""
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control25(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "HDRLEFT"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control26(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control22() As BoundField
            Dim __ctrl As New BoundField()
            __ctrl.DataField = "InsDesc"
            __ctrl.HeaderText = "Insurance"
            Me.__BuildControl__control23(__ctrl.HeaderStyle)
            Me.__BuildControl__control25(__ctrl.HeaderStyle)
            Me.__BuildControl__control24(__ctrl.ItemStyle)
            Me.__BuildControl__control26(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control28(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "HDRLEFT"
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control29(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = ""
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control27() As BoundField
            Dim __ctrl As New BoundField()
            __ctrl.DataField = "TpaName"
            __ctrl.HeaderText = "TPA"
            Me.__BuildControl__control28(__ctrl.HeaderStyle)
            Me.__BuildControl__control29(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control31(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "HDRLEFT"
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control32(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = ""
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control30() As BoundField
            Dim __ctrl As New BoundField()
            __ctrl.DataField = "PolicyNo"
            __ctrl.HeaderText = "Policy #"
            Me.__BuildControl__control31(__ctrl.HeaderStyle)
            Me.__BuildControl__control32(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control34(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Center
            __ctrl.CssClass = "HDRLEFT"
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control35(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = ""
            __ctrl.Width = New Unit(7.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control33() As BoundField
            Dim __ctrl As New BoundField()
            __ctrl.DataField = "PreReqDate"
            __ctrl.HeaderText = "Requested<br/> Date"
            __ctrl.DataFormatString = "{0:dd/MM/yyyy}"
            __ctrl.HtmlEncode = False
            Me.__BuildControl__control34(__ctrl.HeaderStyle)
            Me.__BuildControl__control35(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control36() As BoundField
            Dim __ctrl As New BoundField()
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control38(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control39(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "Right"
            __ctrl.Width = New Unit(5.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control37() As BoundField
            Dim __ctrl As New BoundField()
            __ctrl.DataField = "PreReqAmnt"
            __ctrl.HeaderText = "Requested<br/> Amount"
            __ctrl.HtmlEncode = False
            Me.__BuildControl__control38(__ctrl.HeaderStyle)
            Me.__BuildControl__control39(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control40() As BoundField
            Dim __ctrl As New BoundField()
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control41() As BoundField
            Dim __ctrl As New BoundField()
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control43(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control44(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "Right"
            __ctrl.Width = New Unit(5.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control42() As BoundField
            Dim __ctrl As New BoundField()
            __ctrl.DataField = "ApprAmnt"
            __ctrl.HeaderText = "Approved<br/> Amount"
            __ctrl.HtmlEncode = False
            Me.__BuildControl__control43(__ctrl.HeaderStyle)
            Me.__BuildControl__control44(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control45() As BoundField
            Dim __ctrl As New BoundField()
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control46() As BoundField
            Dim __ctrl As New BoundField()
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control48(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control49(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = ""
            __ctrl.Width = New Unit(7.0R, UnitType.Percentage)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control47() As BoundField
            Dim __ctrl As New BoundField()
            __ctrl.DataField = "ApprDate"
            __ctrl.HeaderText = "Approved<br/> Date"
            __ctrl.HtmlEncode = False
            Me.__BuildControl__control48(__ctrl.HeaderStyle)
            Me.__BuildControl__control49(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control52() As ImageButton
            Dim __ctrl As New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnEdit"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton btnEdit Edit")
            __ctrl.ImageUrl = "~/img/Edit.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "top: 4px; padding: 3px; display: none")
            __ctrl.CommandName = "Edit1"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control52
            Return __ctrl
        End Function

        Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            If Me.Page.GetDataItem() IsNot Nothing Then
                target.CommandArgument = Global.System.Convert.ToString(Me.Eval("PreReqSlNo"), Global.System.Globalization.CultureInfo.CurrentCulture)
            End If
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control53() As HiddenField
            Dim __ctrl As New HiddenField()
            __ctrl.TemplateControl = Me
            __ctrl.ID = "hdnSlNo"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control53
            Return __ctrl
        End Function

        Public Sub __DataBinding__control53(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            If Me.Page.GetDataItem() IsNot Nothing Then
                target.Value = Global.System.Convert.ToString(Me.Eval("PreReqSlNo"), Global.System.Globalization.CultureInfo.CurrentCulture)
            End If
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control51(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim __ctrl1 As ImageButton = Me.__BuildControl__control52()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim __ctrl2 As HiddenField = Me.__BuildControl__control53()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Public Function __ExtractValues__control51(ByVal __container As Control) As IOrderedDictionary
            Dim btnEdit As ImageButton = CType(__container.FindControl("btnEdit"), ImageButton)
            Dim hdnSlNo As HiddenField = CType(__container.FindControl("hdnSlNo"), HiddenField)
            Dim __table As New OrderedDictionary()
            If btnEdit IsNot Nothing Then
                __table("PreReqSlNo") = btnEdit.CommandArgument
            End If
            If hdnSlNo IsNot Nothing Then
                __table("PreReqSlNo") = hdnSlNo.Value
            End If
            Return __table
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control55() As TextBox
            Dim __ctrl As New TextBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TextBox1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control54(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim __ctrl1 As TextBox = Me.__BuildControl__control55()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control50() As TemplateField
            Dim __ctrl As New TemplateField()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control51), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control51))
            __ctrl.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control54), Nothing)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control7(ByVal __ctrl As DataControlFieldCollection)
            Dim __ctrl1 As BoundField = Me.__BuildControl__control8()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As BoundField = Me.__BuildControl__control11()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As TemplateField = Me.__BuildControl__control14()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As BoundField = Me.__BuildControl__control22()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As BoundField = Me.__BuildControl__control27()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As BoundField = Me.__BuildControl__control30()
            __ctrl.Add(__ctrl6)
            Dim __ctrl7 As BoundField = Me.__BuildControl__control33()
            __ctrl.Add(__ctrl7)
            Dim __ctrl8 As BoundField = Me.__BuildControl__control36()
            __ctrl.Add(__ctrl8)
            Dim __ctrl9 As BoundField = Me.__BuildControl__control37()
            __ctrl.Add(__ctrl9)
            Dim __ctrl10 As BoundField = Me.__BuildControl__control40()
            __ctrl.Add(__ctrl10)
            Dim __ctrl11 As BoundField = Me.__BuildControl__control41()
            __ctrl.Add(__ctrl11)
            Dim __ctrl12 As BoundField = Me.__BuildControl__control42()
            __ctrl.Add(__ctrl12)
            Dim __ctrl13 As BoundField = Me.__BuildControl__control45()
            __ctrl.Add(__ctrl13)
            Dim __ctrl14 As BoundField = Me.__BuildControl__control46()
            __ctrl.Add(__ctrl14)
            Dim __ctrl15 As BoundField = Me.__BuildControl__control47()
            __ctrl.Add(__ctrl15)
            Dim __ctrl16 As TemplateField = Me.__BuildControl__control50()
            __ctrl.Add(__ctrl16)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlgrdBatch() As GridView
            Dim __ctrl As New GridView()
            Me.grdBatch = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "grdBatch"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "border-collapse: inherit")
            __ctrl.AutoGenerateColumns = False
            __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.None
            __ctrl.CellPadding = 0
            __ctrl.CssClass = "CommonTable dataTable"
            __ctrl.GridLines = GridLines.None
            __ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            Me.__BuildControl__control5(__ctrl.PagerSettings)
            Me.__BuildControl__control6(__ctrl.PagerStyle)
            Me.__BuildControl__control7(__ctrl.Columns)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldiv_GridDatasOnly() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.div_GridDatasOnly = __ctrl
            __ctrl.ID = "div_GridDatasOnly"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top:4px;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl1 As GridView = Me.__BuildControlgrdBatch()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlvvv0() As Button
            Dim __ctrl As New Button()
            Me.vvv0 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "vvv0"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display: none")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnPreReqNo() As HtmlInputHidden
            Dim __ctrl As New HtmlInputHidden()
            Me.hdnPreReqNo = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnPreReqNo"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivGrid() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.divGrid = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divGrid"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", " overflow: auto; margin-top: 4px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl1 As HtmlGenericControl = Me.__BuildControldiv_GridDatasOnly()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl2 As Button = Me.__BuildControlvvv0()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl3 As HtmlInputHidden = Me.__BuildControlhdnPreReqNo()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlDivNocontent() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.DivNocontent = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "DivNocontent"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 300px")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlvvv() As Button
            Dim __ctrl As New Button()
            Me.vvv = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "float: right; background-image: url('../img/Left.png');" & vbCrLf & "                                display: none; background-repeat: no-repeat; background-position: left; width: 67px;" & vbCrLf & "                                top: 0px; left: 0px;")
            __ctrl.ID = "vvv"
            __ctrl.Text = "Back"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_pId() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.divLbl_pId = __ctrl
            __ctrl.ID = "divLbl_pId"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "color:black;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_PatientName() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.divLbl_PatientName = __ctrl
            __ctrl.ID = "divLbl_PatientName"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_InsComp() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.divLbl_InsComp = __ctrl
            __ctrl.ID = "divLbl_InsComp"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_TpaName() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.divLbl_TpaName = __ctrl
            __ctrl.ID = "divLbl_TpaName"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_PolicyNo() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.divLbl_PolicyNo = __ctrl
            __ctrl.ID = "divLbl_PolicyNo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_PolicyName() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.divLbl_PolicyName = __ctrl
            __ctrl.ID = "divLbl_PolicyName"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_DoctorName() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.divLbl_DoctorName = __ctrl
            __ctrl.ID = "divLbl_DoctorName"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_NoOfDays() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.divLbl_NoOfDays = __ctrl
            __ctrl.ID = "divLbl_NoOfDays"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_ReqDate() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.divLbl_ReqDate = __ctrl
            __ctrl.ID = "divLbl_ReqDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_ReqAmnt() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.divLbl_ReqAmnt = __ctrl
            __ctrl.ID = "divLbl_ReqAmnt"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_AppDate0() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.divLbl_AppDate0 = __ctrl
            __ctrl.ID = "divLbl_AppDate0"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLbl_ApprAmount() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.divLbl_ApprAmount = __ctrl
            __ctrl.ID = "divLbl_ApprAmount"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtAmount() As HtmlInputText
            Dim __ctrl As New HtmlInputText()
            Me.txtAmount = __ctrl
            __ctrl.ID = "txtAmount"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            __ctrl.Name = "name0"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "color: #076BAD;text-align:right; width: 30%")
            CType(__ctrl, IAttributeAccessor).SetAttribute("tabindex", "8")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.Value = ""
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtNoOfDyas() As HtmlInputText
            Dim __ctrl As New HtmlInputText()
            Me.txtNoOfDyas = __ctrl
            __ctrl.ID = "txtNoOfDyas"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            __ctrl.Name = "name"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "color: #076BAD; width: 30%")
            CType(__ctrl, IAttributeAccessor).SetAttribute("tabindex", "7")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.Value = ""
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtExtndDate() As TextBox
            Dim __ctrl As New TextBox()
            Me.txtExtndDate = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtExtndDate"
            __ctrl.Width = New Unit(30.0R, UnitType.Percentage)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtRemarks() As TextBox
            Dim __ctrl As New TextBox()
            Me.txtRemarks = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "resize: none")
            __ctrl.ID = "txtRemarks"
            __ctrl.MaxLength = 950
            __ctrl.TextMode = TextBoxMode.MultiLine
            __ctrl.Width = New Unit(90.0R, UnitType.Percentage)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivDetails() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.divDetails = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divDetails"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div id=""divborder"" style=""width:100%;box-sizing:border-box;color:black;margin-top:2px;overflow:auto;""class=""LGBorder"">" & vbCrLf & "                            "))
            Dim __ctrl1 As Button = Me.__BuildControlvvv()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 1074, True))
            Dim __ctrl2 As HtmlGenericControl = Me.__BuildControldivLbl_pId()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1074, 290, True))
            Dim __ctrl3 As HtmlGenericControl = Me.__BuildControldivLbl_PatientName()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1364, 348, True))
            Dim __ctrl4 As HtmlGenericControl = Me.__BuildControldivLbl_InsComp()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1712, 262, True))
            Dim __ctrl5 As HtmlGenericControl = Me.__BuildControldivLbl_TpaName()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1974, 345, True))
            Dim __ctrl6 As HtmlGenericControl = Me.__BuildControldivLbl_PolicyNo()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2319, 265, True))
            Dim __ctrl7 As HtmlGenericControl = Me.__BuildControldivLbl_PolicyName()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2584, 342, True))
            Dim __ctrl8 As HtmlGenericControl = Me.__BuildControldivLbl_DoctorName()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2926, 265, True))
            Dim __ctrl9 As HtmlGenericControl = Me.__BuildControldivLbl_NoOfDays()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3191, 345, True))
            Dim __ctrl10 As HtmlGenericControl = Me.__BuildControldivLbl_ReqDate()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3536, 270, True))
            Dim __ctrl11 As HtmlGenericControl = Me.__BuildControldivLbl_ReqAmnt()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3806, 344, True))
            Dim __ctrl12 As HtmlGenericControl = Me.__BuildControldivLbl_AppDate0()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4150, 269, True))
            Dim __ctrl13 As HtmlGenericControl = Me.__BuildControldivLbl_ApprAmount()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4419, 951, True))
            Dim __ctrl14 As HtmlInputText = Me.__BuildControltxtAmount()
            __parser.AddParsedSubObject(__ctrl14)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""style1"">" & vbCrLf & "                                    Extension Days</td>" & vbCrLf & "                                <td class=""style1"">" & vbCrLf & "                                    "))
            Dim __ctrl15 As HtmlInputText = Me.__BuildControltxtNoOfDyas()
            __parser.AddParsedSubObject(__ctrl15)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5370, 310, True))
            Dim __ctrl16 As TextBox = Me.__BuildControltxtExtndDate()
            __parser.AddParsedSubObject(__ctrl16)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5680, 559, True))
            Dim __ctrl17 As TextBox = Me.__BuildControltxtRemarks()
            __parser.AddParsedSubObject(__ctrl17)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6239, 728, True))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnInsSlNo() As HtmlInputHidden
            Dim __ctrl As New HtmlInputHidden()
            Me.hdnInsSlNo = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnInsSlNo"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivViewVisitDates() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.divViewVisitDates = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divViewVisitDates"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: -5px !important; left: 105px; max-height: 220px;" & vbCrLf & "                            width: auto; display: none")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control56(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl1 As HtmlGenericControl = Me.__BuildControldivViewVisitDates()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlUpdatePanel2() As UpdatePanel
            Dim __ctrl As New UpdatePanel()
            Me.UpdatePanel2 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control56))
            __ctrl.ID = "UpdatePanel2"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control57(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim __ctrl As New UpdateProgress()
            Me.divLoadMessage = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control57))
            __ctrl.ID = "divLoadMessage"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""SummaryDiv"" style=""width:100%;box-sizing:border-box;margin-top:40px;padding:4px;"">" & vbCrLf & "                "))
            Dim __ctrl1 As UpdateProgress = Me.__BuildControlUpdateProgress1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6967, 959, True))
            Dim __ctrl2 As TextBox = Me.__BuildControltxtPtNo()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                             <td>" & vbCrLf & "                                Patient Name" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                              "))
            Dim __ctrl3 As TextBox = Me.__BuildControltxtPatName()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td >" & vbCrLf & "                                From Date" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            Dim __ctrl4 As TextBox = Me.__BuildControltxtFDate()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                To Date" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            Dim __ctrl5 As TextBox = Me.__BuildControltxtTDate()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                           " & vbCrLf & "                            " & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            Dim __ctrl6 As Button = Me.__BuildControlbtnSearch()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7926, 323, True))
            Dim __ctrl7 As HtmlGenericControl = Me.__BuildControldivGrid()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                    "))
            Dim __ctrl8 As HtmlGenericControl = Me.__BuildControlDivNocontent()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                    "))
            Dim __ctrl9 As HtmlGenericControl = Me.__BuildControldivDetails()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl("                  " & vbCrLf & "                        </div>" & vbCrLf & vbCrLf & vbCrLf & "                " & vbCrLf & "             " & vbCrLf & "              " & vbCrLf & "                "))
            Dim __ctrl10 As HtmlInputHidden = Me.__BuildControlhdnInsSlNo()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                "))
            Dim __ctrl11 As UpdatePanel = Me.__BuildControlUpdatePanel2()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                "))
            Dim __ctrl12 As UpdateProgress = Me.__BuildControldivLoadMessage()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8249, 420, True))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control2() As UpdatePanel
            Dim __ctrl As New UpdatePanel()
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlVisitListHolder() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            Me.VisitListHolder = __ctrl
            __ctrl.ID = "VisitListHolder"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 176.5px; width: 99%; margin-top: -10px;" & vbCrLf & "        display: none;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtSave() As Button
            Dim __ctrl As New Button()
            Me.btSave = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btSave"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = " Save[Alt+S]"
            __ctrl.TabIndex = CShort(10)
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px; ")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlMsgButton() As Button
            Dim __ctrl As New Button()
            Me.MsgButton = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "MsgButton"
            __ctrl.Text = ""
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", vbCrLf & "                    height: 30px; width: 100px; display: none")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdn_banner() As HtmlInputHidden
            Dim __ctrl As New HtmlInputHidden()
            Me.hdn_banner = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "hdn_banner"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ClientIDMode = Global.System.Web.UI.ClientIDMode.Static
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdn_value() As HtmlInputHidden
            Dim __ctrl As New HtmlInputHidden()
            Me.hdn_value = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "hdn_value"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ClientIDMode = Global.System.Web.UI.ClientIDMode.Static
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdndecimal() As HtmlInputHidden
            Dim __ctrl As New HtmlInputHidden()
            Me.hdndecimal = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "hdndecimal"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdndecimalcount() As HtmlInputHidden
            Dim __ctrl As New HtmlInputHidden()
            Me.hdndecimalcount = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "hdndecimalcount"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblClaim() As HtmlInputHidden
            Dim __ctrl As New HtmlInputHidden()
            Me.lblClaim = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblClaim"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblFile() As HtmlInputHidden
            Dim __ctrl As New HtmlInputHidden()
            Me.lblFile = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblFile"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidFolderName() As HtmlInputHidden
            Dim __ctrl As New HtmlInputHidden()
            Me.hidFolderName = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "hidFolderName"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control59(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <table style=""float:right;"">" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td>" & vbCrLf & "                             "))
            Dim __ctrl1 As Button = Me.__BuildControlbtSave()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8669, 352, True))
            Dim __ctrl2 As Button = Me.__BuildControlMsgButton()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                       " & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "               " & vbCrLf & "                  " & vbCrLf & "                "))
            Dim __ctrl3 As HtmlInputHidden = Me.__BuildControlhdn_banner()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl4 As HtmlInputHidden = Me.__BuildControlhdn_value()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl5 As HtmlInputHidden = Me.__BuildControlhdndecimal()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     "))
            Dim __ctrl6 As HtmlInputHidden = Me.__BuildControlhdndecimalcount()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 "))
            Dim __ctrl7 As HtmlInputHidden = Me.__BuildControllblClaim()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     "))
            Dim __ctrl8 As HtmlInputHidden = Me.__BuildControllblFile()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 "))
            Dim __ctrl9 As HtmlInputHidden = Me.__BuildControlhidFolderName()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                " & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control58() As UpdatePanel
            Dim __ctrl As New UpdatePanel()
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control59))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlDailyVisitEntry() As HtmlForm
            Dim __ctrl As New HtmlForm()
            Me.DailyVisitEntry = __ctrl
            __ctrl.ID = "DailyVisitEntry"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim __ctrl1 As ScriptManager = Me.__BuildControlScriptManager1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim __ctrl2 As UpdatePanel = Me.__BuildControl__control2()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim __ctrl3 As HtmlGenericControl = Me.__BuildControlVisitListHolder()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div class=""LGBorder"" style=""position: fixed; bottom: 0px;  width: 100%;background-color:rgb(240,240,240);" & vbCrLf & "        padding: 10px;box-sizing:border-box;"">" & vbCrLf & "        "))
            Dim __ctrl4 As UpdatePanel = Me.__BuildControl__control58()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    <!--SummaryDiv""-->" & vbCrLf & "   " & vbCrLf & "    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As insurance_extendpreapproval_aspx)
            __ctrl.EnableEventValidation = False
            Me.InitializeCulture()
            Dim __ctrl1 As HtmlForm = Me.__BuildControlDailyVisitEntry()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 9021, 23201, True)
            __w.Write(Me.MsgButton.ClientID)
            Me.WriteUTF8ResourceString(__w, 32222, 3730, True)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        <DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(insurance_extendpreapproval_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(insurance_extendpreapproval_aspx.__fileDependencies)
        End Sub

        <DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1817955092
        End Function

        <DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
