' Stand-in for Telerik UI for ASP.NET AJAX, which no package registry serves: just the controls and
' members that add.aspx and its designer file use, in plain ASP.NET.

Namespace Telerik.Web.UI

    ' The script and AJAX managers render nothing: Generate New Key does a full postback instead.
    Public Class RadScriptManager
        Inherits Control
        Public Property AsyncPostBackTimeout As Integer
    End Class

    <ParseChildren(True)>
    Public Class RadAjaxManager
        Inherits Control
        Public Property AsyncPostBackTimeout As Integer
        <PersistenceMode(PersistenceMode.InnerProperty)>
        Public ReadOnly Property AjaxSettings As New List(Of AjaxSetting)
    End Class

    <ParseChildren(True)>
    Public Class AjaxSetting
        Public Property AjaxControlID As String
        <PersistenceMode(PersistenceMode.InnerProperty)>
        Public ReadOnly Property UpdatedControls As New List(Of AjaxUpdatedControl)
    End Class

    Public Class AjaxUpdatedControl
        Public Property ControlID As String
        Public Property UpdatePanelRenderMode As String
    End Class

    ' Tabs that show one page view of the multi-page named by MultiPageID at a time, in the browser.
    <ParseChildren(True)>
    Public Class RadTabStrip
        Inherits WebControl
        ''' <summary>
        ''' Orientation, Skin and CausesValidation are stored but never read, whereas Telerik's tab
        ''' strip uses them for layout, styling and validation; this strip's own SelectedIndex is
        ''' not read either, only the multi-page's.
        ''' </summary>
        Public Property Orientation As String
        Public Property SelectedIndex As Integer
        Public Property MultiPageID As String
        Public Property Skin As String
        Public Property CausesValidation As Boolean
        <PersistenceMode(PersistenceMode.InnerProperty)>
        Public ReadOnly Property Tabs As New List(Of RadTab)

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            Dim pages As String = NamingContainer.FindControl(MultiPageID).ClientID
            For i As Integer = 0 To Tabs.Count - 1
                writer.Write("<a href=""#"" onclick=""var v=document.getElementById('{0}').children;" &
                             "for(var j=0;j<v.length;j++)v[j].style.display=j=={1}?'':'none';return false;"">{2}</a> ",
                             pages, i, HttpUtility.HtmlEncode(Tabs(i).Text))
            Next
        End Sub
    End Class

    Public Class RadTab
        Public Property Text As String
    End Class

    ' All page views are rendered, so every field posts; only the selected one is shown.
    Public Class RadMultiPage
        Inherits Panel
        Public Property SelectedIndex As Integer

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            Dim i As Integer = 0
            For Each view As RadPageView In Controls.OfType(Of RadPageView)()
                If i <> SelectedIndex Then view.Style("display") = "none"
                i += 1
            Next
            MyBase.RenderContents(writer)
        End Sub
    End Class

    Public Class RadPageView
        Inherits Panel
    End Class

    ' A select whose posted value sets SelectedValue; with no item marked Selected, the first item.
    <ParseChildren(True)>
    Public Class RadComboBox
        Inherits WebControl
        Implements IPostBackDataHandler
        Private postedValue As String
        ''' <summary>
        ''' Skin, DropDownWidth and DropDownCssClass are ignored here, so the select renders
        ''' unstyled, unlike Telerik's combo box, which applies them.
        ''' </summary>
        Public Property Skin As String
        Public Property DropDownWidth As Unit
        Public Property DropDownCssClass As String
        <PersistenceMode(PersistenceMode.InnerProperty)>
        Public ReadOnly Property Items As New List(Of RadComboBoxItem)

        ''' <summary>
        ''' Read-only in this stub, whereas Telerik's SelectedValue can also be set from code.
        ''' </summary>
        Public ReadOnly Property SelectedValue As String
            Get
                If postedValue IsNot Nothing Then Return postedValue
                Dim item As RadComboBoxItem = If(Items.FirstOrDefault(Function(i) i.Selected), Items.FirstOrDefault())
                Return item?.Value
            End Get
        End Property

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Select
            End Get
        End Property

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
            MyBase.AddAttributesToRender(writer)
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            Dim selected As String = SelectedValue
            For Each item As RadComboBoxItem In Items
                writer.Write("<option value=""{0}""{1}>{2}</option>", HttpUtility.HtmlAttributeEncode(item.Value),
                             If(item.Value = selected, " selected=""selected""", ""), HttpUtility.HtmlEncode(item.Text))
            Next
        End Sub

        Public Function LoadPostData(postDataKey As String, postCollection As Specialized.NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            postedValue = postCollection(postDataKey)
            ' Returning False means RaisePostDataChangedEvent is never called, so no change event
            ' reaches the page.
            Return False
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
        End Sub
    End Class

    Public Class RadComboBoxItem
        Public Property Text As String
        Public Property Value As String
        Public Property Selected As Boolean
    End Class

End Namespace
