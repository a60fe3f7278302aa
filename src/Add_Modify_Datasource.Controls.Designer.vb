Partial Class Add_Modify_Datasource
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents FinSettings As System.Windows.Forms.RichTextBox
    Friend WithEvents p_Finished As System.Windows.Forms.Panel
    Friend WithEvents CrawlerModeCaption As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents sIP1 As System.Windows.Forms.TextBox

End Class
