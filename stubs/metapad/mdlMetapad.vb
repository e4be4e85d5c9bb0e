' Stand-in for the text editor metapad, which can't be had here: it shows the text file named
' by its last command-line argument, read-only, in a window titled with the file's name.
Module mdlMetapad
    Sub Main(ByVal asArgs() As String)
        Dim frmView As New Form
        Dim txtView As New TextBox
        Dim sFile As String = asArgs(asArgs.Length - 1)

        txtView.Multiline = True
        txtView.ReadOnly = True
        txtView.ScrollBars = ScrollBars.Both
        txtView.Dock = DockStyle.Fill
        txtView.Text = System.IO.File.ReadAllText(sFile)
        frmView.Text = System.IO.Path.GetFileName(sFile)
        frmView.Size = New System.Drawing.Size(700, 500)
        frmView.Controls.Add(txtView)
        Application.Run(frmView)
    End Sub
End Module
