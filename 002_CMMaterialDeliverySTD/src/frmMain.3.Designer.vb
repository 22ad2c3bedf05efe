Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtbMetaData_Line16 As System.Windows.Forms.TextBox
    Friend WithEvents spltcTabpgMetaDataSub01 As System.Windows.Forms.SplitContainer
    Friend WithEvents txtbMetaData_Line27 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line21 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line29 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line23 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line30 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line24 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line28 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line22 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line31 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line25 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtbMetaData_Line32 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtbMetaData_Line26 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents dlgSaveFile01 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents grddatMetaData As System.Windows.Forms.DataGridView
    Friend WithEvents btnMetaData_ImportXML As System.Windows.Forms.Button
    Friend WithEvents btnMetaData_SaveDBXML As System.Windows.Forms.Button
    Friend WithEvents btnMetaData_ExportCSV As System.Windows.Forms.Button
    Friend WithEvents btnMetaData_PrnLbl As System.Windows.Forms.Button
    Friend WithEvents btnMetaDataSerchUndo As System.Windows.Forms.Button
    Friend WithEvents btnMetaDataCsvToDb As System.Windows.Forms.Button
    Friend WithEvents btnMetaDataDbToCsv As System.Windows.Forms.Button
    Friend WithEvents btnMetaDataSerchDo As System.Windows.Forms.Button
    Friend WithEvents textbMetaDataSerchStr As System.Windows.Forms.TextBox
    Friend WithEvents cmbbxMetaDataSerchFieldMain As System.Windows.Forms.ComboBox
    Friend WithEvents tabpgCode As System.Windows.Forms.TabPage
    Friend WithEvents cmbbxCodeSelectTableMain As System.Windows.Forms.ComboBox
    Friend WithEvents grddatCode As System.Windows.Forms.DataGridView
End Class
