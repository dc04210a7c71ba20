Option Strict On
Option Explicit On

Imports System.Collections.Specialized
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Public Class passessment_assessmentstayincreaselist_aspx
    Inherits Global.PAssessment_AssessmentStayIncreaseList
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/PAssessment/AssessmentStayIncreaseList.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(1) As String
            dependencies(0) = "~/PAssessment/AssessmentStayIncreaseList.aspx"
            dependencies(1) = "~/PAssessment/AssessmentStayIncreaseList.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim ctrl As ScriptManager = New ScriptManager()
        Me.ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLoadMessage() As UpdateProgress
        Dim ctrl As UpdateProgress = New UpdateProgress()
        Me.divLoadMessage = ctrl
        ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        ctrl.ID = "divLoadMessage"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrdoCash() As RadioButton
        Dim ctrl As RadioButton = New RadioButton()
        Me.rdoCash = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.AutoPostBack = True
        ctrl.GroupName = "CaCr"
        ctrl.Checked = True
        ctrl.ToolTip = "Click to View Cash Mode List"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "background-color: rgb(176, 177, 174); padding: 5px; cursor: pointer")
        ctrl.Text = "Cash"
        ctrl.ID = "rdoCash"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrdoCrInsu() As RadioButton
        Dim ctrl As RadioButton = New RadioButton()
        Me.rdoCrInsu = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.AutoPostBack = True
        ctrl.GroupName = "CaCr"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 24px; background-color: rgb(176, 177, 174);" & vbCrLf & "                        padding: 5px; cursor: pointer")
        ctrl.ToolTip = "Click to View Credit/Insurance Mode List"
        ctrl.Text = "Credit/Insurance"
        ctrl.ID = "rdoCrInsu"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblData() As Label
        Dim ctrl As Label = New Label()
        Me.lblData = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblData"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 5%; float: left;position:absolute; color: rgb(33, 50, 169);" & vbCrLf & "                        font-size: 12px; font-weight: bold;")
        ctrl.Text = "Based on probable amount in hospital by doctor"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnPrint() As HtmlButton
        Dim ctrl As HtmlButton = New HtmlButton()
        Me.btnPrint = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnPrint"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-size: small; float: right;" & vbCrLf & "                        margin-right: -1px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Print Schedule")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <img src=""../Img/Print.png"">Print List"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As TableItemStyle)
        __ctrl.Height = New Unit(30.0R, UnitType.Pixel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As TableItemStyle)
        __ctrl.Height = New Unit(30.0R, UnitType.Pixel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As TableItemStyle)
        __ctrl.Height = New Unit(30.0R, UnitType.Pixel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As PagerSettings)
        __ctrl.Mode = PagerButtons.NumericFirstLast
        __ctrl.FirstPageText = "First"
        __ctrl.NextPageText = "Next"
        __ctrl.PreviousPageText = "Prev."
        __ctrl.LastPageText = "Last"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "pgr"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblSl"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control12
        Return ctrl
    End Function

    Public Sub __DataBinding__control12(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As Label = CType(sender, Label)
        target.Text = System.Convert.ToString(Me.Eval("Sl_No"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As Control)
        Dim lbl As Label
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        lbl = Me.__BuildControl__control12()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As TemplateField
        Dim field As TemplateField = New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11), Nothing)
        field.HeaderText = "sl#"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblPt_Name"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control15
        Return ctrl
    End Function

    Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As Label = CType(sender, Label)
        If Me.Page.GetDataItem() IsNot Nothing Then
            target.Text = System.Convert.ToString(Me.Eval("PTC_PTNAME"), CultureInfo.CurrentCulture)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As Control)
        Dim lbl As Label
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        lbl = Me.__BuildControl__control15()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Function __ExtractValues__control14(ByVal __container As Control) As IOrderedDictionary
        Dim values As OrderedDictionary
        Dim lbl As Label = CType(__container.FindControl("lblPt_Name"), Label)
        values = New OrderedDictionary()
        If lbl IsNot Nothing Then
            values("PTC_PTNAME") = lbl.Text
        End If
        Return values
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As TemplateField
        Dim field As TemplateField = New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control14), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control14))
        field.HeaderText = "Patient Name"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbl_PtId"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control18
        Return ctrl
    End Function

    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As Label = CType(sender, Label)
        If Me.Page.GetDataItem() IsNot Nothing Then
            target.Text = System.Convert.ToString(Me.Eval("PT_NO"), CultureInfo.CurrentCulture)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As Control)
        Dim lbl As Label
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        lbl = Me.__BuildControl__control18()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Function __ExtractValues__control17(ByVal __container As Control) As IOrderedDictionary
        Dim values As OrderedDictionary
        Dim lbl As Label = CType(__container.FindControl("lbl_PtId"), Label)
        values = New OrderedDictionary()
        If lbl IsNot Nothing Then
            values("PT_NO") = lbl.Text
        End If
        Return values
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As TemplateField
        Dim field As TemplateField = New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control17), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control17))
        field.HeaderText = "Patient#"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbl_IpNo"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control21
        Return ctrl
    End Function

    Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As Label = CType(sender, Label)
        If Me.Page.GetDataItem() IsNot Nothing Then
            target.Text = System.Convert.ToString(Me.Eval("IP_NO"), CultureInfo.CurrentCulture)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(ByVal __ctrl As Control)
        Dim lbl As Label
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        lbl = Me.__BuildControl__control21()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Function __ExtractValues__control20(ByVal __container As Control) As IOrderedDictionary
        Dim values As OrderedDictionary
        Dim lbl As Label = CType(__container.FindControl("lbl_IpNo"), Label)
        values = New OrderedDictionary()
        If lbl IsNot Nothing Then
            values("IP_NO") = lbl.Text
        End If
        Return values
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As TemplateField
        Dim field As TemplateField = New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control20), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control20))
        field.HeaderText = "IP#"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As BoundField
        Dim field As BoundField = New BoundField()
        field.DataField = "PAD_ASMTDATE"
        field.HeaderText = "Expected Admission Date"
        field.DataFormatString = "{0:dd-MM-yyyy}"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbl_RmCat"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control25
        Return ctrl
    End Function

    Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As Label = CType(sender, Label)
        If Me.Page.GetDataItem() IsNot Nothing Then
            target.Text = System.Convert.ToString(Me.Eval("RCC_DESC"), CultureInfo.CurrentCulture)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As Control)
        Dim lbl As Label
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        lbl = Me.__BuildControl__control25()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Function __ExtractValues__control24(ByVal __container As Control) As IOrderedDictionary
        Dim values As OrderedDictionary
        Dim lbl As Label = CType(__container.FindControl("lbl_RmCat"), Label)
        values = New OrderedDictionary()
        If lbl IsNot Nothing Then
            values("RCC_DESC") = lbl.Text
        End If
        Return values
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As TemplateField
        Dim field As TemplateField = New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control24), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control24))
        field.HeaderText = "Room Category"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbl_AprDays"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control28
        Return ctrl
    End Function

    Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As Label = CType(sender, Label)
        If Me.Page.GetDataItem() IsNot Nothing Then
            target.Text = System.Convert.ToString(Me.Eval("ApprDays"), CultureInfo.CurrentCulture)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control27(ByVal __ctrl As Control)
        Dim lbl As Label
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        lbl = Me.__BuildControl__control28()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Function __ExtractValues__control27(ByVal __container As Control) As IOrderedDictionary
        Dim values As OrderedDictionary
        Dim lbl As Label = CType(__container.FindControl("lbl_AprDays"), Label)
        values = New OrderedDictionary()
        If lbl IsNot Nothing Then
            values("ApprDays") = lbl.Text
        End If
        Return values
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As TemplateField
        Dim field As TemplateField = New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control27), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control27))
        field.HeaderText = "Approved Room Days"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbl_AssPending"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control31
        Return ctrl
    End Function

    Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As Label = CType(sender, Label)
        If Me.Page.GetDataItem() IsNot Nothing Then
            target.Text = System.Convert.ToString(Me.Eval("PAN_PNROOMDAYS"), CultureInfo.CurrentCulture)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control30(ByVal __ctrl As Control)
        Dim lbl As Label
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        lbl = Me.__BuildControl__control31()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Function __ExtractValues__control30(ByVal __container As Control) As IOrderedDictionary
        Dim values As OrderedDictionary
        Dim lbl As Label = CType(__container.FindControl("lbl_AssPending"), Label)
        values = New OrderedDictionary()
        If lbl IsNot Nothing Then
            values("PAN_PNROOMDAYS") = lbl.Text
        End If
        Return values
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As TemplateField
        Dim field As TemplateField = New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control30), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control30))
        field.HeaderText = "Ass. Room Days"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbl_AssTotal"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control34
        Return ctrl
    End Function

    Public Sub __DataBinding__control34(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As Label = CType(sender, Label)
        If Me.Page.GetDataItem() IsNot Nothing Then
            target.Text = System.Convert.ToString(Me.Eval("DateDif"), CultureInfo.CurrentCulture)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As Control)
        Dim lbl As Label
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        lbl = Me.__BuildControl__control34()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Function __ExtractValues__control33(ByVal __container As Control) As IOrderedDictionary
        Dim values As OrderedDictionary
        Dim lbl As Label = CType(__container.FindControl("lbl_AssTotal"), Label)
        values = New OrderedDictionary()
        If lbl IsNot Nothing Then
            values("DateDif") = lbl.Text
        End If
        Return values
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As TemplateField
        Dim field As TemplateField = New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control33), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control33))
        field.HeaderText = "Current Stay"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        CType(ctrl, IAttributeAccessor).SetAttribute("src", "../img/view.png")
        ctrl.ToolTip = "New Assessment"
        ctrl.CssClass = "NewButton"
        ctrl.CommandName = "NewAss"
        ctrl.ID = "btnNewAssessment"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control37
        Return ctrl
    End Function

    Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        If Me.Page.GetDataItem() IsNot Nothing Then
            target.CommandArgument = System.Convert.ToString(Me.Eval("PAN_CODE"), CultureInfo.CurrentCulture)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control36(ByVal __ctrl As Control)
        Dim button As ImageButton
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        button = Me.__BuildControl__control37()
        parser.AddParsedSubObject(button)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Function __ExtractValues__control36(ByVal __container As Control) As IOrderedDictionary
        Dim values As OrderedDictionary
        Dim button As ImageButton = CType(__container.FindControl("btnNewAssessment"), ImageButton)
        values = New OrderedDictionary()
        If button IsNot Nothing Then
            values("PAN_CODE") = button.CommandArgument
        End If
        Return values
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As TemplateField
        Dim field As TemplateField = New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control36), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control36))
        field.HeaderText = ""
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As DataControlFieldCollection)
        Dim slField As TemplateField = Me.__BuildControl__control10()
        __ctrl.Add(slField)
        Dim nameField As TemplateField = Me.__BuildControl__control13()
        __ctrl.Add(nameField)
        Dim patientField As TemplateField = Me.__BuildControl__control16()
        __ctrl.Add(patientField)
        Dim ipField As TemplateField = Me.__BuildControl__control19()
        __ctrl.Add(ipField)
        Dim dateField As BoundField = Me.__BuildControl__control22()
        __ctrl.Add(dateField)
        Dim roomField As TemplateField = Me.__BuildControl__control23()
        __ctrl.Add(roomField)
        Dim approvedField As TemplateField = Me.__BuildControl__control26()
        __ctrl.Add(approvedField)
        Dim assessedField As TemplateField = Me.__BuildControl__control29()
        __ctrl.Add(assessedField)
        Dim stayField As TemplateField = Me.__BuildControl__control32()
        __ctrl.Add(stayField)
        Dim actionField As TemplateField = Me.__BuildControl__control35()
        __ctrl.Add(actionField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlgrdStayIncGrid() As GridView
        Dim ctrl As GridView = New GridView()
        Me.grdStayIncGrid = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "grdStayIncGrid"
        ctrl.CssClass = "CommonTable"
        ctrl.BorderStyle = BorderStyle.None
        ctrl.CellPadding = 10
        ctrl.AllowPaging = True
        ctrl.PageSize = 15
        ctrl.AutoGenerateColumns = False
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-top: 5px;")
        ctrl.GridLines = GridLines.None
        ctrl.Width = New Unit(99.0R, UnitType.Percentage)
        Me.__BuildControl__control4(ctrl.RowStyle)
        Me.__BuildControl__control5(ctrl.AlternatingRowStyle)
        Me.__BuildControl__control6(ctrl.HeaderStyle)
        Me.__BuildControl__control7(ctrl.PagerSettings)
        Me.__BuildControl__control8(ctrl.PagerStyle)
        Me.__BuildControl__control9(ctrl.Columns)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As Control)
        Dim cash As RadioButton, creditInsurance As RadioButton
        Dim dataLabel As Label
        Dim print As HtmlButton
        Dim grid As GridView
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 1135, True))
        cash = Me.__BuildControlrdoCash()
        parser.AddParsedSubObject(cash)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        creditInsurance = Me.__BuildControlrdoCrInsu()
        parser.AddParsedSubObject(creditInsurance)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "               " & vbCrLf & "                      "))
        dataLabel = Me.__BuildControllblData()
        parser.AddParsedSubObject(dataLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                     "))
        print = Me.__BuildControlbtnPrint()
        parser.AddParsedSubObject(print)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1135, 497, True))
        grid = Me.__BuildControlgrdStayIncGrid()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlupdMessage() As UpdatePanel
        Dim ctrl As UpdatePanel = New UpdatePanel()
        Me.updMessage = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
        ctrl.ID = "updMessage"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDischargeRequest() As HtmlForm
        Dim ctrl As HtmlForm = New HtmlForm()
        Me.DischargeRequest = ctrl
        ctrl.ID = "DischargeRequest"
        Dim scriptManager As ScriptManager
        Dim progress As UpdateProgress
        Dim panel As UpdatePanel
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        scriptManager = Me.__BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           "))
        progress = Me.__BuildControldivLoadMessage()
        parser.AddParsedSubObject(progress)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        panel = Me.__BuildControlupdMessage()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <!--SummaryDiv""-->" & vbCrLf & "    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As passessment_assessmentstayincreaselist_aspx)
        Me.InitializeCulture()
        Dim form As HtmlForm
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1632, 5328, True))
        form = Me.__BuildControlDischargeRequest()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 907664607
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
