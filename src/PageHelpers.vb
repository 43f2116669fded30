Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace RPMS
    ''' <summary>What the signed-in pages share: the session guard and the alert.</summary>
    Public Module PageHelpers
        ''' <summary>
        ''' Sends a visitor who has not signed in to Login.aspx and ends the request. Otherwise
        ''' shows the user's name and id in the labels that the page has, and returns the id.
        ''' </summary>
        Public Function RequireUser(page As Page, nameLabel As Label, Optional idLabel As Label = Nothing) As Long
            If page.Session("userid") Is Nothing OrElse page.Session("username") Is Nothing Then
                page.Response.Redirect("~/Login.aspx", True)
            End If
            If nameLabel IsNot Nothing Then nameLabel.Text = CStr(page.Session("username"))
            If idLabel IsNot Nothing Then idLabel.Text = CStr(page.Session("userid"))
            Return CLng(page.Session("userid"))
        End Function

        ''' <summary>Shows a JavaScript alert, after a full or a partial postback alike.</summary>
        Public Sub Alert(page As Page, message As String)
            Dim script = "alert(" & HttpUtility.JavaScriptStringEncode(message, True) & ");"
            If ScriptManager.GetCurrent(page) Is Nothing Then
                page.ClientScript.RegisterStartupScript(page.GetType(), "alert", script, True)
            Else
                ScriptManager.RegisterStartupScript(page, page.GetType(), "alert", script, True)
            End If
        End Sub
    End Module
End Namespace
