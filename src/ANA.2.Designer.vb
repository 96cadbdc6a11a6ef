Partial Class ANA
    Inherits System.Windows.Forms.Form

    Friend WithEvents SiparişlerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents YemekSepetiAyarlarıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Timer2 As Timer
End Class
