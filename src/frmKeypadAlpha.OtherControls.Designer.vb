Partial Class frmKeypadAlpha
    Inherits System.Windows.Forms.Form

    Friend WithEvents but83 As System.Windows.Forms.Button
    Friend WithEvents but82 As System.Windows.Forms.Button
    Friend WithEvents but81 As System.Windows.Forms.Button
    Friend WithEvents but80 As System.Windows.Forms.Button
    Friend WithEvents but86 As System.Windows.Forms.Button
    Friend WithEvents but85 As System.Windows.Forms.Button
    Friend WithEvents but84 As System.Windows.Forms.Button
    Friend WithEvents butEnter2 As System.Windows.Forms.Button
    Friend WithEvents but89 As System.Windows.Forms.Button
    Friend WithEvents but88 As System.Windows.Forms.Button
    Friend WithEvents but87 As System.Windows.Forms.Button
    Friend WithEvents but92 As System.Windows.Forms.Button
    Friend WithEvents but91 As System.Windows.Forms.Button
    Friend WithEvents chkCaps As System.Windows.Forms.CheckBox
    Friend WithEvents chkLShift As System.Windows.Forms.CheckBox
    Friend WithEvents chkRShift As System.Windows.Forms.CheckBox
    Friend WithEvents but72 As System.Windows.Forms.Button
    Friend WithEvents but73 As System.Windows.Forms.Button
    Friend WithEvents but74 As System.Windows.Forms.Button
    Friend WithEvents but75 As System.Windows.Forms.Button
    Friend WithEvents but68 As System.Windows.Forms.Button
    Friend WithEvents but70 As System.Windows.Forms.Button
    Friend WithEvents but69 As System.Windows.Forms.Button
    Friend WithEvents butEscape As System.Windows.Forms.Button
    Friend WithEvents but1 As System.Windows.Forms.Button
    Friend WithEvents but2 As System.Windows.Forms.Button
    Friend WithEvents but3 As System.Windows.Forms.Button
    Friend WithEvents but4 As System.Windows.Forms.Button
    Friend WithEvents but5 As System.Windows.Forms.Button
    Friend WithEvents but6 As System.Windows.Forms.Button
    Friend WithEvents but7 As System.Windows.Forms.Button
    Friend WithEvents but8 As System.Windows.Forms.Button
    Friend WithEvents but9 As System.Windows.Forms.Button
    Friend WithEvents but10 As System.Windows.Forms.Button
    Friend WithEvents but11 As System.Windows.Forms.Button
    Friend WithEvents but12 As System.Windows.Forms.Button
    Friend WithEvents but13 As System.Windows.Forms.Button
    Friend WithEvents butDelete As System.Windows.Forms.Button
    Friend WithEvents but76 As System.Windows.Forms.Button
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Private WithEvents txtText As System.Windows.Forms.TextBox
End Class
