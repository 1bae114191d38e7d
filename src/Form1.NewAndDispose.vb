' Builds the form and centers it on screen, then on disposal releases the designer's component
' container before base cleanup; it also holds three per-form fields.
Option Strict On
Imports System, System.IO
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel
Imports System.Management
Imports System.Web
Imports System.Security.Permissions
Imports System.Resources
Imports System.Security.Cryptography
Imports DevPower.Net
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Runs after InitializeComponent so centering uses the size set there.
        CenterToScreen()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit dispose releases components, and only when it exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Dim m_sRemoteDir As String = ""
    Private m_sLocalDir As String = ""
    Dim m_bFormLoaded As Boolean = False

#End Region

End Class
