Partial Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents Label187 As System.Windows.Forms.Label
    Friend WithEvents Label191 As System.Windows.Forms.Label
    Friend WithEvents Label193 As System.Windows.Forms.Label
    Friend WithEvents Label194 As System.Windows.Forms.Label
    Friend WithEvents DratefenGroupBox1 As QuareNor.DratefenGroupBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownKnownWeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents ButtonSetKnown As System.Windows.Forms.Button
    Friend WithEvents Label196 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxADCPolarity As QuareNor.DratefenGroupBox
    Friend WithEvents Label195 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxADCPolarity As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxADCPolarity As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFPConfig As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxFPConfig As System.Windows.Forms.TextBox
    Friend WithEvents Label137 As System.Windows.Forms.Label
End Class
