' Stand-in for the AxSHDocVw interop assembly of the Internet Explorer browser control. No
' browser can be had here (no COM or ActiveX), so this plain control shows the text of the
' page at the file path it is told to navigate to, without its tags, and nothing for
' "about:blank".
Namespace AxSHDocVw

    Public Class AxWebBrowser
        Inherits System.Windows.Forms.TextBox
        Implements System.ComponentModel.ISupportInitialize

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = System.Windows.Forms.ScrollBars.Both
        End Sub

        Public Property OcxState As System.Windows.Forms.AxHost.State

        Public Sub Navigate(ByVal url As String)
            If url = "about:blank" Then
                Text = ""
            Else
                ' Line breaks and paragraph ends start a new line; other tags are dropped.
                Dim page As String = Regex.Replace(IO.File.ReadAllText(url), "<(br|/p)\b[^>]*>", vbCrLf)
                Text = Net.WebUtility.HtmlDecode(Regex.Replace(page, "<[^>]*>", "")).Trim()
            End If
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
