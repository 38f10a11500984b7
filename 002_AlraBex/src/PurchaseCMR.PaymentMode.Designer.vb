Partial Class PurchaseCMR
    Inherits System.Windows.Forms.Form

    Public WithEvents rd3 As System.Windows.Forms.RadioButton
    Public WithEvents rd1 As System.Windows.Forms.RadioButton
    Public WithEvents rd2 As System.Windows.Forms.RadioButton
    Public WithEvents lnagrp As System.Windows.Forms.ComboBox
    Public WithEvents PanelBnk As System.Windows.Forms.Panel
    Public WithEvents trd2 As System.Windows.Forms.RadioButton
End Class
