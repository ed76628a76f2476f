' Returns whether a login and profile code pass the access rule for a client type letter: types F
' and C accept the admin login or profiles 2 to 6, type P accepts the admin login or profiles 2 to
' 5, and any other type is refused.
Option Explicit On
Option Strict On
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing
Imports DocumentFormat.OpenXml
Imports System.Security.Cryptography
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class TSPEDMalote


    Public Function PossuiPerfilCadastroFichaTecnicaGestaoProcessos(TipoClienteGestaoEmalote As String, MySettingsUsuarioLogin As String, MySettingsPerfilUsuario As String) As Boolean


        ' Starts as False, so every early Exit Function denies access.
        PossuiPerfilCadastroFichaTecnicaGestaoProcessos = False

        ' Both sides of the login comparison are upper-cased, so "admx" also passes. And does not
        ' short-circuit, so once a type matches, the login must not be Nothing.
        If TipoClienteGestaoEmalote = "F" Then

            '(F)förmulário
            If MySettingsUsuarioLogin.ToUpper <> "ADMX".ToUpper And
                MySettingsPerfilUsuario <> "2" And
                MySettingsPerfilUsuario <> "3" And
                MySettingsPerfilUsuario <> "4" And
                MySettingsPerfilUsuario <> "5" And
                MySettingsPerfilUsuario <> "6" Then
                Exit Function
            End If

        ElseIf TipoClienteGestaoEmalote = "C" Then


            '(C)canal
            If MySettingsUsuarioLogin.ToUpper <> "ADMX".ToUpper And
                MySettingsPerfilUsuario <> "2" And
                MySettingsPerfilUsuario <> "3" And
                MySettingsPerfilUsuario <> "4" And
                MySettingsPerfilUsuario <> "5" And
                MySettingsPerfilUsuario <> "6" Then
                Exit Function
            End If


        ElseIf TipoClienteGestaoEmalote = "P" Then

            '(P)parceiro
            If MySettingsUsuarioLogin.ToUpper <> "ADMX".ToUpper And
                MySettingsPerfilUsuario <> "2" And
                MySettingsPerfilUsuario <> "3" And
                MySettingsPerfilUsuario <> "4" And
                MySettingsPerfilUsuario <> "5" Then
                Exit Function
            End If

        Else
            ' Any other type value is denied, whoever the user is.
            Exit Function
        End If

        ' This line is reached only for types F, C or P when the admin login or an allowed profile
        ' matched.
        PossuiPerfilCadastroFichaTecnicaGestaoProcessos = True
    End Function


End Class
