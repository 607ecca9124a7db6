Namespace Global.Controlli

    Public Class DratefenTabPage
        Inherits System.Windows.Forms.TabPage
    End Class

    Public Class DratefenGroupBox
        Inherits System.Windows.Forms.GroupBox
    End Class

    Public Class DratefenTrackBar
        Inherits System.Windows.Forms.TrackBar
    End Class

End Namespace
