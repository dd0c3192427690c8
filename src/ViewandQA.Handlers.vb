' Event handlers for the ViewandQA form that rebuild a premise-number box from the address fields
' when focus leaves a street-type list, once for each of two address blocks.
Imports System.Data.Odbc
Imports Amazon.S3
Imports Amazon.S3.Model
Namespace Service_Order_DRATAVIO
Partial Public Class ViewandQA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes on leaving the type list from all ten trimmed address fields.
    ''' </summary>
    Private Sub ddl_Type_Leave(sender As System.Object, e As System.EventArgs) Handles ddl_Type.Leave
        txt_PremiseNo.Text = get_premiseno(txt_StreetNo.Text.Trim, ddl_Sub1.Text.Trim, ddl_Prefix.Text.Trim, ddl_StreetName.Text.Trim, ddl_Type.Text.Trim, ddl_suffix.Text.Trim, txt_APT.Text.Trim, txt_BLVD.Text.Trim, txt_SUITE.Text.Trim, txt_LOT.Text.Trim)
    End Sub
    ''' <summary>
    ''' Mirrors the handler above for the second address block and writes txt_PremiseNo2.
    ''' </summary>
    Private Sub ddl_Type2_Leave(sender As System.Object, e As System.EventArgs) Handles ddl_Type2.Leave
        txt_PremiseNo2.Text = get_premiseno(txt_StreetNo2.Text.Trim, ddl_Sub1_2.Text.Trim, ddl_Prefix2.Text.Trim, ddl_StreetName2.Text.Trim, ddl_Type2.Text.Trim, ddl_suffix2.Text.Trim, txt_APT2.Text.Trim, txt_BLVD2.Text.Trim, txt_SUITE2.Text.Trim, txt_LOT2.Text.Trim)
    End Sub
    Private Sub wbr_awsfiles_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbr_awsfiles.DocumentCompleted
    End Sub
End Class
End Namespace
