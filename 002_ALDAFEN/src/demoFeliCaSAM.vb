Imports AlnoNex.Asi
Imports AlnoNex.Asi.ASI4API

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class demoFeliCaSAM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This field is Nothing until something assigns it, so code that disposes it must check for
    ''' Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to whatever control this field currently holds, so
    ''' assigning a new instance to the field moves any such handlers onto that instance and
    ''' detaches them from the old one.
    ''' </summary>
    Friend WithEvents rad5000SAuthRwsamAesSelRam As System.Windows.Forms.RadioButton
    Friend WithEvents Label75 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 while no item is chosen, so code that reads the key type from this box
    ''' must handle that case before using the index or SelectedItem.
    ''' </summary>
    Friend WithEvents cmb5000SAuthRwsamAesKeyType As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt5000SAuthRwsamAesDivCodeId As System.Windows.Forms.TextBox
    Friend WithEvents txt5000SAuthRwsamAesDivSourceId As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabp5000SLiteS As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Controls on a TabPage that is not selected still exist and keep their values, so reading
    ''' them does not depend on which tab the user is viewing.
    ''' </summary>
    Friend WithEvents tab5000SLiteSAuth As System.Windows.Forms.TabControl
    Friend WithEvents tabp5000SLiteSAuth As System.Windows.Forms.TabPage
    ''' <summary>
    ''' TextBox.Text is a String, and any parsing of the key text into bytes has to happen in code
    ''' that reads this field.
    ''' </summary>
    Friend WithEvents txt5000SLiteSAuthCardKey As System.Windows.Forms.TextBox
    Friend WithEvents btn5000SLiteSAuth As System.Windows.Forms.Button
    Friend WithEvents txt5000SLiteSServiceCode As System.Windows.Forms.TextBox
    Friend WithEvents rad5000SLiteSInternalAuth As System.Windows.Forms.RadioButton
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents rad5000SLiteSExternalAuth As System.Windows.Forms.RadioButton
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents tabp5000SLiteSAuthRegKey As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents rad5000SLiteSRegKeyStorageSelRwsam As System.Windows.Forms.RadioButton
    Friend WithEvents rad5000SLiteSRegKeyStorageSelRam As System.Windows.Forms.RadioButton
    Friend WithEvents btn5000SLiteSAuthRegKey As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents rad5000SLiteSRegKeySelCardKey As System.Windows.Forms.RadioButton
    Friend WithEvents rad5000SLiteSRegKeySelMasterKey As System.Windows.Forms.RadioButton
    Friend WithEvents rad5000SLiteSRegKeyInternalAuth As System.Windows.Forms.RadioButton
    Friend WithEvents txt5000SLiteSRegKeyVer As System.Windows.Forms.TextBox
    Friend WithEvents rad5000SLiteSRegKeyExternalAuth As System.Windows.Forms.RadioButton
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents txt5000SLiteSRegKeyId As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Value is a Decimal, and the control keeps user input within Minimum and Maximum, but
    ''' assigning an out-of-range Value in code throws ArgumentOutOfRangeException; using it as a
    ''' block number needs an explicit integer conversion.
    ''' </summary>
    Friend WithEvents num5000SLiteSReadBlockNo4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents num5000SLiteSReadBlockNo3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents num5000SLiteSReadBlockNo2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents num5000SLiteSReadBlockNo1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label86 As System.Windows.Forms.Label
    ''' <summary>
    ''' Like the other radio pairs, the MAC enable/disable choice is exclusive only while both
    ''' buttons share a parent container.
    ''' </summary>
    Friend WithEvents rad5000SLiteSWriteMacDisable As System.Windows.Forms.RadioButton
    Friend WithEvents rad5000SLiteSWriteMacEnable As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Same Decimal Value rules as the read block number controls apply to this write block number.
    ''' </summary>
    Friend WithEvents num5000SLiteSWriteBlockNo As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents rad5000SLiteSReadMacDisable As System.Windows.Forms.RadioButton
    Friend WithEvents rad5000SLiteSReadMacEnable As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The same MaskedTextBox rule applies here: under the default TextMaskFormat, Text carries the
    ''' mask literals, and prompt characters too if the format includes them.
    ''' </summary>
    Friend WithEvents txt5000SLiteSWriteBlockData As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' Items holds objects and shows each one through its ToString, and entries stay in the list
    ''' until code clears it, so repeated reads add to earlier results unless cleared first.
    ''' </summary>
    Friend WithEvents lst5000SLiteSReadBlockData As System.Windows.Forms.ListBox
    Friend WithEvents btn5000SLiteSWrite As System.Windows.Forms.Button
    Friend WithEvents btn5000SLiteSRead As System.Windows.Forms.Button
    ''' <summary>
    ''' Nothing in these declarations ties this count to the four read block number controls; any
    ''' link between them is made by the code that reads their values.
    ''' </summary>
    Friend WithEvents num5000SLiteSReadBlockCnt As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The order of these field declarations has no effect on layout or z-order; those are set
    ''' where the controls are created and added to their parents.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

#Region "【Variable Members Definition】 / 変数宣言部"

    ''' <summary>仮想COMポート用クラス</summary>
    Dim AsiRw As ASI4API
    ''' <summary>FeliCa固有情報格納用クラス</summary>
    Dim FeliCaInfo As FeliCaInformation
#End Region

End Class
