Partial Class FormZkouseniPomalu
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents OleDbSelectCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents ButtonKonec As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonHlavniMenu As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonHelp As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPredchoziNeznal As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonNevim As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonVim As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonRecord As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPlay As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonMenu As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPlayUzivatel As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxZkrytKomAng As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxZkrytTextCes As System.Windows.Forms.CheckBox
    Friend WithEvents TrackBarMeziDvojici As System.Windows.Forms.TrackBar
    Friend WithEvents CheckBoxZkrytTextAng As System.Windows.Forms.CheckBox
    Friend WithEvents LabelPocet As System.Windows.Forms.Label
    Friend WithEvents LabelMeziDvojici As System.Windows.Forms.Label
    Friend WithEvents TimerNahrano As System.Windows.Forms.Timer
    Friend WithEvents TimerUkoncit As System.Windows.Forms.Timer
    Friend WithEvents ToolTipPo As System.Windows.Forms.ToolTip
    Friend WithEvents LabelText As System.Windows.Forms.Label
    Friend WithEvents LabelKomen As System.Windows.Forms.Label
    Friend WithEvents LabelCes As System.Windows.Forms.Label
    Friend WithEvents LabelCesKom As System.Windows.Forms.Label
    Friend WithEvents ImageListNeznal As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPredchozi As System.Windows.Forms.ImageList
    Friend WithEvents ImageListVim As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPlay As System.Windows.Forms.ImageList
    Friend WithEvents ImageListRec As System.Windows.Forms.ImageList
    Friend WithEvents ImageListRecPlay As System.Windows.Forms.ImageList
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CBZvuk As System.Windows.Forms.CheckBox
#End Region

End Class
