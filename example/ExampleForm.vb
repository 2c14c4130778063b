''' <summary>
''' The library's example: a host form with one CGroupBox holding a TextBox; double-click the
''' toggle to fold and unfold it, and the title shows the new state and height.
''' </summary>
Public Class ExampleForm
    Inherits Form

    Private WithEvents Box As New CGroupBox

    Public Sub New()
        Me.Text = "CGroupBox example"
        Box.Caption = "Details"
        Box.IngeklaptHoogte = 16
        Box.SetBounds(12, 12, 240, 100)

        Dim TBox As New TextBox
        TBox.Name = "TBox"
        TBox.SetBounds(10, 30, 200, 20)
        Box.Controls.Add(TBox)
        Me.Controls.Add(Box)
    End Sub

    Private Sub Box_StateChanged(ByVal Sender As Object, ByVal e As StateChangedEventArgs) Handles Box.StateChanged
        Me.Text = "IsIngeklapt: " & e.IsIngeklapt & ", Height: " & Box.Height
    End Sub

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New ExampleForm)
    End Sub
End Class
