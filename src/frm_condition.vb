Option Strict Off
Option Explicit On


Partial Public Class frm_condition
	Inherits System.Windows.Forms.Form
#Region "メンバー変数定義"

	''' <summary>
	''' Each control is declared WithEvents so that handler methods can be wired with Handles
	''' clauses. Assigning a different control to one of these fields moves its handlers to the new
	''' control, and setting it to Nothing detaches them, so the fields should not be reassigned
	''' casually at run time.
	''' </summary>
	Friend WithEvents LabelUMA As System.Windows.Forms.Label
	''' <summary>
	''' A ComboBox reports SelectedIndex as -1 and SelectedItem as Nothing when no entry is chosen,
	''' so code that reads these boxes has to allow for an empty choice rather than assume an item
	''' is selected.
	''' </summary>
	Friend WithEvents cmb_Uma1 As System.Windows.Forms.ComboBox
	''' <summary>
	''' A CheckBox exposes Checked as a Boolean, but with ThreeState enabled it can also be in an
	''' indeterminate CheckState that Checked still reports as True, so Checked alone does not tell
	''' those two states apart.
	''' </summary>
	Friend WithEvents CheckUMAETC As System.Windows.Forms.CheckBox
	Friend WithEvents CheckUT As System.Windows.Forms.CheckBox
	Friend WithEvents cmb_Utan2 As System.Windows.Forms.ComboBox
	Friend WithEvents LabelUTAN As System.Windows.Forms.Label
	Friend WithEvents cmb_Utan1 As System.Windows.Forms.ComboBox
	Friend WithEvents CheckURETC As System.Windows.Forms.CheckBox
	Friend WithEvents Check3R As System.Windows.Forms.CheckBox
	Friend WithEvents Label3ren As System.Windows.Forms.Label
	Friend WithEvents Check3T As System.Windows.Forms.CheckBox
	Friend WithEvents Label3Tan As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckTAN As System.Windows.Forms.CheckBox
	Friend WithEvents CheckFUKU As System.Windows.Forms.CheckBox
	Friend WithEvents LabelFuku As System.Windows.Forms.Label
	Friend WithEvents cmb_Fuku As System.Windows.Forms.ComboBox
	Friend WithEvents CheckWIDE As System.Windows.Forms.CheckBox
	Friend WithEvents cmb_Wide2 As System.Windows.Forms.ComboBox
	Friend WithEvents LabelWIDE As System.Windows.Forms.Label
	Friend WithEvents cmb_Wide1 As System.Windows.Forms.ComboBox
	''' <summary>
	''' Setting a GroupBox's Enabled to False also disables every control inside it, so the child
	''' boxes and buttons cannot be used while their container is off.
	''' </summary>
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	''' <summary>
	''' Radio buttons are mutually exclusive only among siblings of the same parent container, so
	''' moving a RadioButton into or out of a GroupBox changes which other buttons it unchecks when
	''' it is selected.
	''' </summary>
	Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
	Friend WithEvents Button5 As System.Windows.Forms.Button
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents Button6 As System.Windows.Forms.Button
	''' <summary>
	''' A TextBox holds only text, so an empty or non-numeric entry here reaches the code as a
	''' string and has to be converted before it can be used as a number.
	''' </summary>
	Friend WithEvents txt_LimtOz As System.Windows.Forms.TextBox
	''' <summary>
	''' Under Option Strict Off, assigning this box's Text to a numeric variable is converted
	''' implicitly at run time, so an empty or non-numeric entry raises InvalidCastException at that
	''' point rather than being caught at compile time.
	''' </summary>
	Friend WithEvents txt_lmtSon As System.Windows.Forms.TextBox
	Friend WithEvents txt_LmtMouke As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
	''' <summary>
	''' A RichTextBox keeps both plain Text and formatted Rtf, and setting Text replaces any
	''' formatting, so code that writes to it chooses which of the two survives.
	''' </summary>
	Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
	Friend WithEvents cmb_3Rfu3 As System.Windows.Forms.ComboBox
	Friend WithEvents cmb_3Rfu2 As System.Windows.Forms.ComboBox
	Friend WithEvents cmb_3Rfu1 As System.Windows.Forms.ComboBox
	Friend WithEvents cmb_3Rtan3 As System.Windows.Forms.ComboBox
	Friend WithEvents cmb_3Rtan2 As System.Windows.Forms.ComboBox
	Friend WithEvents cmb_3Rtan1 As System.Windows.Forms.ComboBox
	Friend WithEvents lbl_Kubun As System.Windows.Forms.Label
	Friend WithEvents lbl_MaxNo As System.Windows.Forms.Label
	Friend WithEvents cmb_OzSa As System.Windows.Forms.ComboBox
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents CheckOzsa As System.Windows.Forms.CheckBox
	Friend WithEvents Label26 As System.Windows.Forms.Label
	Friend WithEvents txt_Wide As System.Windows.Forms.TextBox
	Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
	Friend WithEvents txt_Waku As System.Windows.Forms.TextBox
	Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
	Friend WithEvents Label27 As System.Windows.Forms.Label
	Friend WithEvents txt_Uma As System.Windows.Forms.TextBox
	Friend WithEvents RadioButton20 As System.Windows.Forms.RadioButton
	Friend WithEvents Label28 As System.Windows.Forms.Label
	Friend WithEvents txt_UTAN As System.Windows.Forms.TextBox
	Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
	Friend WithEvents Label29 As System.Windows.Forms.Label
	Friend WithEvents txt_3RF As System.Windows.Forms.TextBox
	Friend WithEvents RadioButton24 As System.Windows.Forms.RadioButton
	Friend WithEvents Label30 As System.Windows.Forms.Label
	Friend WithEvents txt_3Rt As System.Windows.Forms.TextBox
	''' <summary>
	''' A Button raises Click for a mouse click and also for Space or Enter while it has focus, so
	''' handlers bound to it run for keyboard use as well.
	''' </summary>
	Friend WithEvents Button4 As System.Windows.Forms.Button
	Friend WithEvents CheckWAKUETC As System.Windows.Forms.CheckBox
	Friend WithEvents cmb_CloseTime As System.Windows.Forms.ComboBox
	''' <summary>
	''' Declaring the sheet WithEvents means any handlers bound to it follow whichever SheetView
	''' object this field holds, not the spread control that displays the sheet.
	''' </summary>
	Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
	''' <summary>
	''' Friend access lets any code in the same assembly read or change these controls directly, so
	''' their contents can be set from outside this form's own methods.
	''' </summary>
	Friend WithEvents txt_IniMoney As System.Windows.Forms.TextBox
	Friend WithEvents txt_Name As System.Windows.Forms.TextBox
	''' <summary>
	''' Each field is Nothing until a control object is assigned to it, so touching one before then
	''' throws NullReferenceException.
	''' </summary>
	Friend WithEvents txt_Profits As System.Windows.Forms.TextBox
#End Region

End Class
