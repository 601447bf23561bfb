Partial Class demoAntiCollision2
    Inherits System.Windows.Forms.Form

    Private WithEvents lvStatistics As BrightIdeasSoftware.ObjectListView
End Class
