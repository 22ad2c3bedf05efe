' Main form's designer half. It declares the form's controls as WithEvents fields and keeps public
' state that other code can read and change: a registry key path and value names for start date,
' user id and license key, a shared count and payment flag, and layout numbers. Creating the form
' runs InitializeComponent to build the controls. Dispose releases the components container and
' then the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in this partial class attach to these controls with
    ''' Handles clauses. Friend scope lets any code in the assembly reach them. Each field stays
    ''' Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents dlgOpenFile01 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tabpgSetting As System.Windows.Forms.TabPage
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents textbSettingHostName As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents textbSettingPW As System.Windows.Forms.TextBox
    Friend WithEvents textbSettingID As System.Windows.Forms.TextBox
    Friend WithEvents textbSettingPrefix As System.Windows.Forms.TextBox
    Friend WithEvents textbSettingSchema As System.Windows.Forms.TextBox
    Friend WithEvents grpbxSetting_MySQL As System.Windows.Forms.GroupBox
    Friend WithEvents txtbSettingSaveChk01 As System.Windows.Forms.TextBox
    Friend WithEvents btnSettingSave As System.Windows.Forms.Button
    Friend WithEvents textbSettingPort As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents bindsMetadata As System.Windows.Forms.BindingSource
    Friend WithEvents bindsCode As System.Windows.Forms.BindingSource
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmbbxMetaDataSerchFieldSub As System.Windows.Forms.ComboBox
    Friend WithEvents cmbbxCodeSelectTableSub As System.Windows.Forms.ComboBox
    Friend WithEvents txtbMetadataSaveChk01 As System.Windows.Forms.TextBox
    Friend WithEvents panelMain As System.Windows.Forms.Panel
    Friend WithEvents txtbMain01 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMain03 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMain02 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line04Flag As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line28Flag As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line31Flag As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line30Flag As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line29Flag As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_DbUpdate As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_DbKey As System.Windows.Forms.TextBox
    Friend WithEvents btnMetaDataSerchDelRow As System.Windows.Forms.Button
    Friend WithEvents txtbCode_ChkAddRow As System.Windows.Forms.TextBox
    Friend WithEvents txtbCode_ChkChengeRow As System.Windows.Forms.TextBox
    Friend WithEvents btnCodeReload As System.Windows.Forms.Button
    Friend WithEvents txtbCode_DbKey As System.Windows.Forms.TextBox
    Friend WithEvents btnCode_RowDel As System.Windows.Forms.Button
    Friend WithEvents btnCode_RowAdd As System.Windows.Forms.Button
    Friend WithEvents picbMainIcon As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The print control, the PrintDocument and the preview dialog below are held side by side
    ''' here. How they are wired together is set outside this file.
    ''' </summary>
    Friend WithEvents prncPrintControl01 As Musashi.RprtNET.PrintControl
    Friend WithEvents prndPrintDocument01 As System.Drawing.Printing.PrintDocument
    Friend WithEvents btnHelpCall As System.Windows.Forms.Button
    Friend WithEvents hlpHelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents txtMainInfo As System.Windows.Forms.TextBox
    Friend WithEvents txtrMainInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents btnLicenseKey As System.Windows.Forms.Button
    Friend WithEvents btnOrderManagement As System.Windows.Forms.Button
    Friend WithEvents txtbMain04 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents numupdnMetaData_PrnLbl_Left As System.Windows.Forms.NumericUpDown
    Friend WithEvents numupdnMetaData_PrnLbl_Top As System.Windows.Forms.NumericUpDown
    Friend WithEvents prndPrintPreviewDialog01 As System.Windows.Forms.PrintPreviewDialog

    ''' <summary>
    ''' Starts False and is public, so any code holding the form can read or flip it.
    ''' </summary>
    Public varpubMeShown As Boolean = False
    ''' <summary>
    ''' Long fields with starting values of 10 and 400. Other code can overwrite them at runtime.
    ''' </summary>
    Public varpubSpacer As Long = 10
    Public varpubSpltcTabpgMetaData_Panel2_Height As Long = 400

#Region "変数定義"
    ''' <summary>
    ''' The license key reference and the registry names below are public fields, not constants, so
    ''' callers can replace them at runtime.
    ''' </summary>
    Public pubstrLicenseKeyOrg As String = "CMMD0035"
    ''' <summary>
    ''' The path begins with the hive name, which is the full-key form that
    ''' Microsoft.Win32.Registry.GetValue and SetValue accept.
    ''' </summary>
    Public pubstrRegKeyName As String = "HKEY_LOCAL_MACHINE\SOFTWARE\C.S.Teltaren\CM_Material_Delivery_STD\0100"
    ''' <summary>
    ''' The three value names are looked up under the key path above.
    ''' </summary>
    Public pubstrRegValueName_StartDate As String = "StartDate"
    Public pubstrRegValueName_UserId As String = "UserId"
    Public pubstrRegValueName_LicenseKey As String = "LicenseKey"
    ''' <summary>
    ''' Until assigned, this is 0 and the payment flag below is False.
    ''' </summary>
    Public publngShareDateCnt As Long
    Public pubblnSharePayment As Boolean
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every control field is Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            ' disposing is False on the finalizer path, where managed objects must not be touched.
            ' The components field may be Nothing if no container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the form's window and its child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
