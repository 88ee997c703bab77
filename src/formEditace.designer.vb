Partial Class FormEditace
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonSmazat As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonHledej As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonNovaLekce As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPrejmenuj As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonSmazLekci As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonVse As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonHelp As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonKonec As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonMenu As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPridej As System.Windows.Forms.Button
    Friend WithEvents CheckBoxCesKom As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxVypnoutKomen As System.Windows.Forms.CheckBox
    Friend WithEvents LabelCesKom As System.Windows.Forms.Label
    Friend WithEvents LabelAngKom As System.Windows.Forms.Label
    Friend WithEvents LabelCes As System.Windows.Forms.Label
    Friend WithEvents LabelAng As System.Windows.Forms.Label
    Friend WithEvents LabelPocet As System.Windows.Forms.Label
    Friend WithEvents LabelDatum As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTiped As System.Windows.Forms.ToolTip
    Friend WithEvents ImageListMenu As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPridej As System.Windows.Forms.ImageList
    Friend WithEvents ImageListSmazLekci As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPrejmenuj As System.Windows.Forms.ImageList
    Friend WithEvents ImageListNova As System.Windows.Forms.ImageList
    Friend WithEvents ImageListHledej As System.Windows.Forms.ImageList
    Friend WithEvents ImageListSmaz As System.Windows.Forms.ImageList
    Friend WithEvents ImageListVse As System.Windows.Forms.ImageList
    Friend WithEvents ImageListZavrit As System.Windows.Forms.ImageList
    Friend WithEvents ButtonNovLek As System.Windows.Forms.PictureBox
    Friend WithEvents ImageListNovLek As System.Windows.Forms.ImageList
End Class
