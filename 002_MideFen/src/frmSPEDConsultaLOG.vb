''' <summary>
''' Header of the log query. The constructor takes and stores the three connection strings. The
''' caller then sets OrigemConsulta, CaixaEntrada and Produto before showing the form, because Load
''' joins those three into lblInfo.
''' </summary>
Public Class frmSPEDConsultaLOG

    ''' <summary>
    ''' Log query of the user and product registers; OrigemConsulta names the register.
    ''' </summary>
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringSPED As String = ""
    Public CaixaEntrada As String = ""
    Public OrigemConsulta As String = ""
    Public Produto As String = ""
    Public Centralizador As String = ""
    Public PerfilUsuario As String = ""

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmSPEDConsultaLOG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Consulta: " & OrigemConsulta & "   Caixa de Entrada: " & CaixaEntrada & "   Produto: " & Produto
    End Sub

    ''' <summary>
    ''' InitializeComponent runs before the strings are stored, so the controls exist before
    ''' anything reads them. The strings are only kept in the fields here.
    ''' </summary>
    Public Sub New(ByVal _MySettingsConnectionStringMYGASGER As String, ByVal _MySettingsConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String)
        InitializeComponent()
        MySettingsConnectionStringMYGASGER = _MySettingsConnectionStringMYGASGER
        MySettingsConnectionStringCENTRALIZADOR = _MySettingsConnectionStringCENTRALIZADOR
        ConnectionStringSPED = _ConnectionStringSPED
    End Sub

End Class
