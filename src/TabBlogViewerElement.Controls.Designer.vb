Partial Class TabBlogViewerElement
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents ComboBlog As System.Windows.Forms.ComboBox
    Friend WithEvents ButNew As System.Windows.Forms.Button
    Friend WithEvents TabDisplay As System.Windows.Forms.TabPage
    Friend WithEvents ButNewPage As System.Windows.Forms.Button
    Friend WithEvents tbItemThumbnail As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents ButFontComment As System.Windows.Forms.Button
    Friend WithEvents UcLibColorTC_Comment As LMWebCreatorKernelRes10.UCLibColorCombo
    Friend WithEvents TextMailto As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TextComment As System.Windows.Forms.TextBox
End Class
