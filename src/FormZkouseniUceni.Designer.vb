Partial Class FormZkouseniUceni
    Inherits System.Windows.Forms.Form

    Friend WithEvents OleDbInsertCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents TrackBarMeziSlovicky As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarMeziDvojici As System.Windows.Forms.TrackBar
    Friend WithEvents LabelMeziDvojici As System.Windows.Forms.Label
    Friend WithEvents LabelMeziSlovicky As System.Windows.Forms.Label
    Friend WithEvents TimerPrehrat As System.Windows.Forms.Timer
    Friend WithEvents TimerPorad As System.Windows.Forms.Timer
    Friend WithEvents ButtonKonec As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonHlavniMenu As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonHelp As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonRec As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonRecPlay As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPrvni As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonZpet As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonVpred As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPosledni As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPrehrat As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonMenu As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonSpustit As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TimerUkoncit As System.Windows.Forms.Timer
    Friend WithEvents TimerNahrano As System.Windows.Forms.Timer
    Friend WithEvents CheckBoxOtazkaText As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBoxOtazkaZvuk As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBoxOdpovedText As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBoxOdpovedZvuk As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTipUc As System.Windows.Forms.ToolTip
    Friend WithEvents ComboBoxOtazka As System.Windows.Forms.PictureBox
End Class
