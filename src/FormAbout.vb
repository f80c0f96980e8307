''' <summary>
''' Fills an about dialog from the assembly's metadata when it loads, closes it on the OK button,
''' and opens a web page when the link label is clicked.
''' </summary>
Public NotInheritable Class FormAbout

    Private Sub FormAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Impostare il titolo della finestra di dialogo aggiungendo "Informazioni su" al titolo dell'assembly.
        Dim ApplicationTitle As String
        ' An empty assembly title falls back to the assembly name, with any extension stripped.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("Informazioni su {0}", ApplicationTitle)
        ' Inizializzare tutte le informazioni sull'assembly appropriate.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Versione {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        ' Two line breaks separate the fixed heading from the description text.
        Me.LabelBoxDescription.Text = "Descrizione:" + vbCrLf + vbCrLf + My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The address is handed to the shell, so it opens in whatever program is registered to
        ' handle it.
        System.Diagnostics.Process.Start("http://www.vendor.example/prodotti.asp?IDcat=7")
    End Sub

End Class
