Imports System.Globalization
Imports System.Runtime.CompilerServices
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <CompilerGlobalScope()>
    Public Class usercontrols_newsdetail_ascx
        Inherits Global.control_NewsDetail

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/UserControls/NewsDetail.ascx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControllblDate() As Label
            Dim ctrl As New Label()
            Me.lblDate = ctrl
            ctrl.SkinID = "news-date"
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "lblDate"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblTitle() As Label
            Dim ctrl As New Label()
            Me.lblTitle = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "lblTitle"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlltlDesc() As Literal
            Dim ctrl As New Literal()
            Me.ltlDesc = ctrl
            ctrl.SkinID = "news-detail"
            ctrl.ID = "ltlDesc"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, "</p>" & vbCrLf & "                        " & vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "             <tr>" & vbCrLf & "                    <td>" & vbCrLf & "                        " & vbCrLf & "            " & vbCrLf & vbCrLf & "            <div class=""highslide-gallery"" align=""center""> " & vbCrLf & "                             <a class=""highslide"" href='")
            ctrl.SetStaticString(1, "' onclick=""return hs.expand(this)"">" & vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control2
            Return ctrl
        End Function

        Public Sub __DataBind__control2(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            target.SetDataBoundString(0, Convert.ToString(Me.ResolveUrl("~/News/newsimages/" & Me.Eval("NewsImage")), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlimgImage() As HtmlImage
            Dim ctrl As New HtmlImage()
            Me.imgImage = ctrl
            ctrl.ID = "imgImage"
            ctrl.Alt = "Highslide JS"
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Click to enlarge")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 250px; height: 200px")
            AddHandler ctrl.DataBinding, AddressOf __DataBindingimgImage
            Return ctrl
        End Function

        Public Sub __DataBindingimgImage(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlImage = CType(sender, HtmlImage)
            target.Src = Convert.ToString("~/News/newsimages/" & Me.Eval("NewsImage"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_newsdetail_ascx)
            Dim dateLabel As Label
            Dim titleLabel As Label
            Dim descLiteral As Literal
            Dim galleryLiteral As DataBoundLiteralControl
            Dim image As HtmlImage
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<table width=""100%"" style=""margin: 12px auto 0 auto;"">" & vbCrLf & "    <tr>" & vbCrLf & "        <td>" & vbCrLf & "            <table width=""100%"" border=""0"" cellspacing=""0"" cellpadding=""0"">" & vbCrLf & "                <tr>" & vbCrLf & "                    <td>" & vbCrLf & "                       "))
            dateLabel = __BuildControllblDate()
            parser.AddParsedSubObject(dateLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td>" & vbCrLf & "                        <h5 style="" color:#A3CD3D;"">"))
            titleLabel = __BuildControllblTitle()
            parser.AddParsedSubObject(titleLabel)
            parser.AddParsedSubObject(New LiteralControl("</h5>" & vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td>" & vbCrLf & "                        " & vbCrLf & "                           <p> "))
            descLiteral = __BuildControlltlDesc()
            parser.AddParsedSubObject(descLiteral)
            galleryLiteral = __BuildControl__control2()
            parser.AddParsedSubObject(galleryLiteral)
            image = __BuildControlimgImage()
            parser.AddParsedSubObject(image)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 466, True))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
