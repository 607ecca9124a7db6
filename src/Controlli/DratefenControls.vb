Namespace Global.Controlli

    Public Class DratefenTabControl
        Inherits System.Windows.Forms.TabControl

        ' Mono's TabControl reads its selected page on entering, which fails while nuovaTab has
        ' removed the only page and not yet added the next one.
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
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

End Namespace
