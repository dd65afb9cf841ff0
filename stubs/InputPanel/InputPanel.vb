' Stand-in for the device's soft keyboard (Microsoft.WindowsCE.Forms.InputPanel).
' A desktop has no soft keyboard: the panel only keeps its Enabled flag and raises EnabledChanged.
Namespace Microsoft.WindowsCE.Forms
    Public Class InputPanel
        Private enabledValue As Boolean
        Public Event EnabledChanged As System.EventHandler

        Public Property Enabled() As Boolean
            Get
                Return enabledValue
            End Get
            Set(ByVal value As Boolean)
                If value <> enabledValue Then
                    enabledValue = value
                    RaiseEvent EnabledChanged(Me, System.EventArgs.Empty)
                End If
            End Set
        End Property
    End Class
End Namespace
