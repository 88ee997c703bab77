Partial Class FormCD
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonVytvorCD As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxZpu As System.Windows.Forms.GroupBox
    Friend WithEvents RadioCA As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAC As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioVybrane As System.Windows.Forms.RadioButton
    Friend WithEvents RadioVse As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioNahodne As System.Windows.Forms.RadioButton
    Friend WithEvents RadioPostupne As System.Windows.Forms.RadioButton
    Friend WithEvents LabelMeziDvojici As System.Windows.Forms.Label
    Friend WithEvents LabelMeziSlovicky As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ComboAnglicky As System.Windows.Forms.PictureBox
    Friend WithEvents ComboCesky As System.Windows.Forms.PictureBox
    Friend WithEvents ImageListSpust As System.Windows.Forms.ImageList
    Friend WithEvents ImageListZavrit As System.Windows.Forms.ImageList
    Friend WithEvents ImageListMinimalizovat As System.Windows.Forms.ImageList
    Friend WithEvents Radio121 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioTest As System.Windows.Forms.RadioButton
End Class
