Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ListViewUtil As System.Windows.Forms.ListView
    Friend WithEvents ImageIcon As System.Windows.Forms.ImageList
    Friend WithEvents PictureRefresh As System.Windows.Forms.PictureBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PictureOpen As System.Windows.Forms.PictureBox
    Friend WithEvents PictureSave As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
End Class
