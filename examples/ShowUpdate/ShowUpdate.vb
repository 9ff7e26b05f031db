''' <summary>
''' Does the part of the program that opens FrmUpdate after its update check: the notes (args(0)) go into
''' RTBUpdate and the download link (args(1)) into the hidden RTBDetectUpdate.
''' </summary>
Module ShowUpdate
    Sub Main(ByVal args As String())
        Dim form As New IPFetcher.FrmUpdate()
        form.Controls("RTBUpdate").Text = args(0)
        form.Controls("RTBDetectUpdate").Text = args(1)
        System.Windows.Forms.Application.Run(form)
    End Sub
End Module
