' Shows the item lines of one goods receipt. On load it fetches rows from GRNSearchBLL using the
' slno and itcode query values, binds them to a repeater, and fills the header labels from the
' grno, grndate and pno query values only when rows came back. As each repeater row binds, the
' item handler turns one-letter unit codes into words and computes the row value. Both handlers
' log exceptions instead of letting them reach the page.
Imports System.Data.SqlClient
Imports System.String
Imports System.Convert
Imports Windows.Forms
Imports System.Web
Imports Cylaza.Mediware.CAS.Domain

Partial Class PharmacyStore_GRNSearchResult
    Inherits System.Web.UI.Page


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dtgrnwise2 As New DataTable
        Dim grnbll As GRNSearchBLL

        Try
            grnbll = New GRNSearchBLL()
            dtgrnwise2 = grnbll.GRNwiseSearch2(Request.QueryString("slno"), Request.QueryString("itcode"))

            rptGRNWiseSearch2.DataSource = dtgrnwise2
            rptGRNWiseSearch2.DataBind()
            ' With no rows the header labels keep their markup defaults.
            If dtgrnwise2.Rows.Count = 0 Then

            Else
                ' Query values are HTML-encoded because they are written straight into the page.
                grndisplay.Text = HttpUtility.HtmlEncode(Request.QueryString("grno"))
                datedisply.Text = HttpUtility.HtmlEncode(Request.QueryString("grndate"))
                purdisply.Text = HttpUtility.HtmlEncode(Request.QueryString("pno"))

            End If
        Catch ex As Exception
            Dim GenFx As New GenFunction
            ' Logs the method name, the message and the raw URL, then the page renders whatever
            ' was bound before the failure.
            GenFx.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Protected Sub rptGRNWiseSearch2_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptGRNWiseSearch2.ItemDataBound
        Try
            ' Only data rows carry these labels; header and footer items would make FindControl
            ' return Nothing.
            If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
                Dim lblpurtype As Label = CType(e.Item.FindControl("purtype"), Label)
                Dim lblfreetype As Label = CType(e.Item.FindControl("freetype"), Label)
                Dim lblmrptype As Label = CType(e.Item.FindControl("mrptype"), Label)

                Dim lblqty As Label = CType(e.Item.FindControl("qtylbl"), Label)
                Dim lblrate As Label = CType(e.Item.FindControl("ratelbl"), Label)
                Dim lbltax As Label = CType(e.Item.FindControl("taxlbl"), Label)
                Dim lblvalue As Label = CType(e.Item.FindControl("valuelbl"), Label)


                ' Codes other than B, P or N are shown unchanged.
                If lblpurtype.Text = "B" Then
                    lblpurtype.Text = "Box"
                ElseIf lblpurtype.Text = "P" Then
                    lblpurtype.Text = "Pack"
                ElseIf lblpurtype.Text = "N" Then
                    lblpurtype.Text = "No"
                End If

                If lblfreetype.Text = "B" Then
                    lblfreetype.Text = "Box"
                ElseIf lblfreetype.Text = "P" Then
                    lblfreetype.Text = "Pack"
                ElseIf lblfreetype.Text = "N" Then
                    lblfreetype.Text = "No"
                End If

                If lblmrptype.Text = "B" Then
                    lblmrptype.Text = "Box"
                ElseIf lblmrptype.Text = "P" Then
                    lblmrptype.Text = "Pack"
                ElseIf lblmrptype.Text = "N" Then
                    lblmrptype.Text = "No"
                End If
                ' Tax is added as an amount, so quantity 10, rate 2.50 and tax 1.20 give 26.20. A
                ' parse failure logs and leaves only this row's value unset, because the handler
                ' runs once per item.
                lblvalue.Text = Decimal.Parse(lblqty.Text) * Decimal.Parse(lblrate.Text) + Decimal.Parse(lbltax.Text)

            End If
        Catch ex As Exception
            Dim GenFx As New GenFunction
            GenFx.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
