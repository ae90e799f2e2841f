''' <summary>
''' The wizard's own control types: each is a plain subclass of its WinForms control.
''' </summary>
Public Class DratefenTabControl
    Inherits System.Windows.Forms.TabControl

    ''' <summary>
    ''' nuovaTab removes the only page before adding the next. When the focus was on that page,
    ''' Mono's TabControl takes it on Enter and asks for the selected page, which throws while
    ''' the control holds none.
    ''' </summary>
    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        If TabCount > 0 Then MyBase.OnEnter(e)
    End Sub
End Class

Public Class DratefenTabPage
    Inherits System.Windows.Forms.TabPage
End Class

Public Class DratefenGroupBox
    Inherits System.Windows.Forms.GroupBox
End Class

Public Class DratefenTrackBar
    Inherits System.Windows.Forms.TrackBar
End Class
