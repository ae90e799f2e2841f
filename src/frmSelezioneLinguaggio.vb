''' <summary>
''' Chooses the program's language. cult holds the culture name: the one given, or after OK the
''' one chosen.
''' </summary>
Public Class frmSelezioneLinguaggio

    Public cult As String
    Private ReadOnly culture() As String = {"en", "it"}

    Public Sub New(ByVal cult As String)
        InitializeComponent()
        Me.cult = cult
        lstLingua.SelectedIndex = Math.Max(0, Array.IndexOf(culture, cult))
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        cult = culture(lstLingua.SelectedIndex)
    End Sub

End Class
