''' <summary>
''' Holds text and value pairs in a list and binds that list to a ComboBox or a DataGridView combo
''' column, so the control shows each pair's text and yields its value. Pairs are added with add
''' before Bind or BindComboBoxCell, which both attach the same list.
''' </summary>
Public Class ComboItem


    ''' <summary>
    ''' Created empty by the constructor, so add and the binding methods never see Nothing.
    ''' </summary>
    Public ItemCombo As List(Of ItemTextValue)


    'Structure do componente
    Public Structure ItemTextValue
        Private Text As String
        Private Value As String
        Sub New(ByVal PropriedadeText As String, ByVal PropriedadeValue As String)
            Text = PropriedadeText
            Value = PropriedadeValue
        End Sub

        Public Property getText() As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public Property getValue() As String
            Get
                Return Value
            End Get
            Set(ByVal value As String)
                Me.Value = value
            End Set
        End Property
    End Structure

    Public Sub New()
        ItemCombo = New List(Of ItemTextValue)
    End Sub

    'Adiciona cada text e value no combo
    Public Sub add(ByVal PropriedadeText As String, ByVal PropriedadeValue As String)
        ItemCombo.Add(New ItemTextValue(PropriedadeText, PropriedadeValue))
    End Sub

    'Configura os items do combo
    Public Sub Bind(ByRef combo As ComboBox)
        ' DataSource is cleared first because Items cannot be cleared while a data source is
        ' attached, and reassigning forces a fresh bind to the list.
        combo.DataSource = Nothing 'Initialize control
        combo.Items.Clear()
        combo.DataSource = ItemCombo 'Bind values here.
        ' These strings must match the property names of ItemTextValue exactly, or the binding
        ' fails.
        combo.DisplayMember = "getText"
        combo.ValueMember = "getValue"
    End Sub

    ''' <summary>
    ''' Configura o combobox do gridview 
    ''' </summary>

    Public Sub BindComboBoxCell(ByRef combo As DataGridViewComboBoxColumn)
        combo.DataSource = Nothing 'Initialize control
        combo.Items.Clear()
        combo.DataSource = ItemCombo 'Bind values here.
        combo.DisplayMember = "getText"
        combo.ValueMember = "getValue"
    End Sub
End Class
