''' <summary>
''' Carries the collapsed state of a CGroupBox, fixed when StateChanged is raised.
''' </summary>
Public Class StateChangedEventArgs
    Inherits System.EventArgs
    Private _IsIngeklapt As Boolean

    Public ReadOnly Property IsIngeklapt() As Boolean
        Get
            Return _IsIngeklapt
        End Get
    End Property

    Public Sub New(ByVal IsIngeklapt As Boolean)
        _IsIngeklapt = IsIngeklapt
    End Sub
End Class
