' Declares the fields of one part of a partial Windows Forms form class, one field for each
' control, menu and grid column the form uses. Every field is declared WithEvents. A handler
' elsewhere in the class that names one of these fields in a Handles clause is attached to
' whatever object the field holds, and it moves to the new object when the field is reassigned.
' All fields start as Nothing and must be assigned before their members are used.
Namespace WelnoNo
Partial Class frmCxc_MovimientosMult
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
	
    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls directly, not only
    ''' this form.
    ''' </summary>
    Friend WithEvents lblCiu As System.Windows.Forms.Label
	Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' ContextMenu and MenuItem are the older WinForms menu classes. Which items belong to which
    ''' menu is set when the menus are built, not by the order of these declarations.
    ''' </summary>
    Friend WithEvents cmnuCom As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConCom As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblMsgBD As System.Windows.Forms.Label
    Friend WithEvents Cuenta As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Descripcion As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Concepto As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Debe As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Haber As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Insumo As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Desc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Can As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Unid As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Unit As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Ext As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Iva As DataGridTextBoxColumnNoActiveCell
    ''' <summary>
    ''' A MenuItem field only reacts to clicks once a handler names its Click event. The item must
    ''' also be added to a menu's MenuItems collection before it can be shown.
    ''' </summary>
    Friend WithEvents mnuConFacDet As System.Windows.Forms.MenuItem
    Friend WithEvents mnuConFacRes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuModFacCom As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' An ImageList only stores images. Controls draw from it by index or key once it is assigned
    ''' to them.
    ''' </summary>
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTip As System.Windows.Forms.TextBox
    Friend WithEvents lblNat As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblCli As System.Windows.Forms.Label
    Friend WithEvents txtDes As System.Windows.Forms.TextBox
    Friend WithEvents txtCli As System.Windows.Forms.TextBox
    Friend WithEvents txtDoc As System.Windows.Forms.TextBox
    Friend WithEvents txtImp As System.Windows.Forms.TextBox
    ''' <summary>
    ''' DateTimePicker.Value always returns a date, so reading these pickers never gives an empty
    ''' value the way an empty text box can.
    ''' </summary>
    Friend WithEvents dtpVen As System.Windows.Forms.DateTimePicker
    Friend WithEvents gb2 As System.Windows.Forms.GroupBox
    Friend WithEvents gb3 As System.Windows.Forms.GroupBox
    Friend WithEvents gb1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmnuCli As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConCli As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltCli As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuTip As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConTip As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltTip As System.Windows.Forms.MenuItem
    Friend WithEvents lblTip As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmnuDoc As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConDoc As System.Windows.Forms.MenuItem
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox gives Nothing for SelectedItem and -1 for SelectedIndex when nothing is chosen,
    ''' so code that reads these must allow for that.
    ''' </summary>
    Friend WithEvents cmbNum As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblCar As System.Windows.Forms.Label
    Friend WithEvents lblAbo As System.Windows.Forms.Label
    Friend WithEvents lblSal As System.Windows.Forms.Label
    Friend WithEvents lblLim As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblDis As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtTca As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmnConBan As System.Windows.Forms.ContextMenu
    Friend WithEvents mniConBan As System.Windows.Forms.MenuItem
    Friend WithEvents mniAltBanl As System.Windows.Forms.MenuItem
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox returns an empty string rather than Nothing when it is blank. Amounts typed into
    ''' these boxes must be parsed before any arithmetic, and parsing fails on empty or non-numeric
    ''' text.
    ''' </summary>
    Friend WithEvents txtImpA As System.Windows.Forms.TextBox
    Friend WithEvents txtDocA As System.Windows.Forms.TextBox
    Friend WithEvents dtpFecA As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpVenA As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbNumA As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents Label28 As System.Windows.Forms.Label
	''' <summary>
	''' Declaring a field does not put a control on the form. Each control must also be added to a
	''' Controls collection before it is shown.
	''' </summary>
	Friend WithEvents txtDesA As System.Windows.Forms.TextBox
#End Region
	
End Class
End Namespace
