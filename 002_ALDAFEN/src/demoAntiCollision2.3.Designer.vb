Partial Class demoAntiCollision2
    Inherits System.Windows.Forms.Form

End Class
