Partial Class FormZkouseniUceni
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Friend WithEvents ComboBoxOdpoved As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBoxZkrytKomCes As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxZkrytKomAng As System.Windows.Forms.CheckBox
    Friend WithEvents LabelOtazka As System.Windows.Forms.Label
    Friend WithEvents LabelOdpoved As System.Windows.Forms.Label
    Friend WithEvents LabelCesKom As System.Windows.Forms.Label

    Friend WithEvents ImageListRec As System.Windows.Forms.ImageList
    Friend WithEvents ImageListRecPlay As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPlay As System.Windows.Forms.ImageList
    Friend WithEvents ImageListSpust As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPrvni As System.Windows.Forms.ImageList
    Friend WithEvents ImageListZpet As System.Windows.Forms.ImageList
    Friend WithEvents ImageListVpred As System.Windows.Forms.ImageList
    Friend WithEvents ImageListPosledni As System.Windows.Forms.ImageList
    Friend WithEvents ImageListOpakovat As System.Windows.Forms.ImageList
    Friend WithEvents ImageListTlampac As System.Windows.Forms.ImageList
    Friend WithEvents ImageListOko As System.Windows.Forms.ImageList
#End Region
End Class
