' Fills an About dialog with assembly information when it loads, and opens the web, email and
' donation links through the shell.
Namespace JalbeTec
Public NotInheritable Class frmACShowroom_About

    Private Sub frmACShowroom_About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Imposta il titolo della finestra di dialogo.
        Dim AppTitle As String
        ' With no title, the assembly name is used, and anything after its last dot is dropped, so
        ' "A.B" gives "A".
        If My.Application.Info.Title <> "" Then
            AppTitle = My.Application.Info.Title
        Else
            AppTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("Informazioni su {0}", AppTitle)
        ' Inizializza il testo delle informazioni da visualizzare.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Versione {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub pbDonate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbDonate.Click
        Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=DONATE_BUTTON_ID")


    End Sub

    Private Sub llWeb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWeb.LinkClicked
        ' The visible label text is the address that opens, so editing the label's text changes
        ' the target.
        Process.Start(llWeb.Text)
    End Sub

    Private Sub llEmail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llEmail.LinkClicked
        ' The mailto: prefix makes the default mail client open a message to that address.
        Process.Start("mailto:" + Me.llEmail.Text)

    End Sub
End Class
End Namespace
