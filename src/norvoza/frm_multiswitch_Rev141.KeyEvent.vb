' Declares, inside the partial form, a delegate for a flashing-finished event and a private helper
' class whose boolean property raises a keypress event when set true.
Imports norvoza.globals
Imports myTranslationClasses

Partial Public Class frm_multiswitch_Rev141
    Inherits Form

#Region "declarations"

#Region " Flashen Beendet Event "

    Public Delegate Sub FlashenBeendetEventHandler(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region "Class KeyEvent"

    Private Class KeyEvent
        ' fuer Tastendruck
        Public Event Tastendruck()

        Private mEventOn As Boolean

        Public Property EventOn() As Boolean
            Get
                Return Me.mEventOn
            End Get
            Set(ByVal Value As Boolean)
                Me.mEventOn = Value
                ' Setting False only stores the flag. Each assignment of True raises Tastendruck
                ' again, even when the flag was already True. The field is updated before raising,
                ' so handlers already read the new value.
                If Value Then
                    RaiseEvent Tastendruck()
                End If
            End Set
        End Property
    End Class

#End Region

#End Region

End Class
