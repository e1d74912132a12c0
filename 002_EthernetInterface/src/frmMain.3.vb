' Gives the form a WithEvents timer field, so its Tick events can be handled with Handles clauses.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents tDelay As System.Windows.Forms.Timer
End Class
