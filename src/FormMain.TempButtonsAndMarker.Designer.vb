Partial Class FormMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonTemp100 As System.Windows.Forms.Button
    Friend WithEvents ButtonTemp70 As System.Windows.Forms.Button
    Friend WithEvents ButtonTemp60 As System.Windows.Forms.Button
    Friend WithEvents ButtonTemp40 As System.Windows.Forms.Button
    Friend WithEvents PictureBoxMarker As System.Windows.Forms.PictureBox

End Class
