''' <summary>
''' The wizard's own control types: each is a plain subclass of its WinForms control.
''' </summary>
Public Class DratefenTabControl
    Inherits System.Windows.Forms.TabControl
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
