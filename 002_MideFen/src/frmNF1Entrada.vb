Imports System.Windows.Forms.DataGridView
Imports System.Data.OleDb
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNF1Entrada
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control below is declared WithEvents, so handlers can attach to it through Handles
    ''' clauses; renaming or retyping one of these fields breaks every handler that names it. Friend
    ''' access lets any other code in the same assembly read and change these controls directly, so
    ''' a change here can reach beyond this form.
    ''' </summary>
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents chkNaoPossuiDuplicatas2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents btnLimparGridFaturas2 As System.Windows.Forms.Button
    Friend WithEvents txtFaturas2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A DataGridView shows only the rows it is given. When AllowUserToAddRows is true, the last
    ''' row is an uncommitted placeholder whose cells hold no data, so loops that read values back
    ''' from a grid must skip it.
    ''' </summary>
    Friend WithEvents DataGridFaturas2 As System.Windows.Forms.DataGridView
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents txtFaturas As System.Windows.Forms.TextBox
    Friend WithEvents DataGridFaturas As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A MaskedTextBox can hold prompt and literal characters while the user has typed only part of
    ''' the input, and what Text returns depends on TextMaskFormat. Converting its value therefore
    ''' needs a completeness check first.
    ''' </summary>
    Friend WithEvents MaskedTextBox3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    ''' <summary>
    ''' A LinkLabel reports clicks on its link text through LinkClicked, so that is the event a
    ''' Handles clause should name for this control.
    ''' </summary>
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is chosen, and SelectedItem and SelectedValue are Nothing
    ''' in that state. Code reading this combo box must allow for an empty selection.
    ''' </summary>
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox35 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons are mutually exclusive only among siblings in one parent container. Moving
    ''' either button to a different parent would let both be checked at once.
    ''' </summary>
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents GroupBox36 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents GroupBox37 As System.Windows.Forms.GroupBox
    Friend WithEvents MaskedTextBox4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox38 As System.Windows.Forms.GroupBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox39 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The same empty-selection rule as ComboBox3 holds here: check SelectedIndex before reading
    ''' the chosen item.
    ''' </summary>
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox40 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents GroupBox41 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents tabNotaFiscalReferenciada As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox47 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The same MaskedTextBox rule as txtDataEntradaSaida applies: check MaskCompleted before
    ''' parsing Text as a date.
    ''' </summary>
    Friend WithEvents txtC113_DT_DOC As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtC113_SER As System.Windows.Forms.TextBox
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents txtC113_SUB As System.Windows.Forms.TextBox
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text returns an empty string rather than Nothing when the box is blank, so numeric
    ''' conversion of this field has to handle blank input as well as non-numeric text.
    ''' </summary>
    Friend WithEvents txtC113_NUM_DOC As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox48 As System.Windows.Forms.GroupBox
    Friend WithEvents lblC113_COD_PART As System.Windows.Forms.Label
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtC113_COD_PART As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox49 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Declaring RS with Dim at class level makes it a Private field that the form's methods share.
    ''' An OleDbDataReader reads forward only and keeps its connection busy until it is closed, so
    ''' each reader assigned here should be closed before RS is reassigned or before another command
    ''' runs on the same connection.
    ''' </summary>
    Dim RS As OleDbDataReader

End Class
