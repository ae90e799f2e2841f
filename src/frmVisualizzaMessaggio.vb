''' <summary>
''' The wizard's message window: modal and centred over the owner's rectangle (location, size).
''' tipo 1 shows OK, tipo 2 OK and Cancel; OK gives DialogResult.OK, Cancel or closing gives Cancel.
''' </summary>
Public Class frmVisualizzaMessaggio

    Public Sub New(ByVal tipo As Integer, ByVal testo As String, ByVal location As Point, ByVal size As Size)
        InitializeComponent()
        txtMessaggio.Text = testo
        btnAnnulla.Visible = (tipo = 2)
        Me.Location = New Point(location.X + (size.Width - Me.Width) \ 2, location.Y + (size.Height - Me.Height) \ 2)
    End Sub

End Class
