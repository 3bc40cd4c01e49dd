' Shows one news item chosen by the NID query value: the parsed ID is looked up through BoNews,
' and the first row's date, heading, body and image name fill the controls and page title. A zero
' ID sends the browser back to the referring page.
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebParts
Imports System.Web.UI.HtmlControls

Public Class control_NewsDetail
    Inherits System.Web.UI.UserControl

    Protected WithEvents lblDate As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblTitle As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ltlDesc As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents imgImage As Global.System.Web.UI.HtmlControls.HtmlImage

    Private intNewsID As Integer
    Dim BoNews As New BO_News

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing or non-numeric value gives 0.
        Integer.TryParse((Request.QueryString("NID") & "").Replace("'", "").Trim, intNewsID)
        If intNewsID = 0 Then
            ' The one-argument Redirect ends the response, so no lookup runs for a zero ID.
            Response.Redirect(Request.ServerVariables("HTTP_REFERER"))
        End If
        Dim dtNewsDetail As DataTable
        Dim sImage As String = ""
        dtNewsDetail = BoNews.tblNews.GetNewsDetails(intNewsID)
        ' With no rows, the controls and page title stay unchanged.
        If dtNewsDetail.Rows.Count > 0 Then
            lblDate.Text = FormatDateTime(CDate(dtNewsDetail.Rows(0)("NewsDate").ToString), DateFormat.LongDate)
            lblTitle.Text = Server.HtmlEncode(dtNewsDetail.Rows(0)("Heading").ToString)
            ' Assigned unencoded, so stored markup renders as HTML, unlike the encoded heading.
            ltlDesc.Text = dtNewsDetail.Rows(0)("Detail")
            Dim strImage As String = dtNewsDetail.Rows(0)("NewsImage").ToString
            ' Whitespace-only names also count as blank here.
            If strImage.Trim = "" Then
                strImage = "1.png"
            End If
            sImage &= "<li><a href='NewsDetail.aspx?NID=" & strImage & "'><img src='News/" & strImage & "' alt='" & lblTitle.Text & "' /></a></li>"
            Page.Title = "Admin Panel | " & dtNewsDetail.Rows(0)("Heading").ToString
        End If

    End Sub
End Class
