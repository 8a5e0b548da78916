''' <summary>
''' A label that repaints at once and raises TextChanged only when its text really changes; setting
''' the same text does nothing.
''' </summary>
Public Class AutoRefreshLabel
    Inherits Label

    Private _txt As String

    Public Overrides Property Text() As String
        Get
            Return _txt
        End Get
        Set(ByVal Value As String)
            If _txt <> Value Then
                _txt = Value
                Refresh()
                OnTextChanged(EventArgs.Empty)
            End If
        End Set
    End Property
End Class
