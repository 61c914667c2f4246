Public Class Form1

  Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' TabString writes the numbers in the invariant culture
    GCI = Globalization.CultureInfo.InvariantCulture
    Load_INI()
  End Sub

  Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    Save_INI()
  End Sub

End Class
