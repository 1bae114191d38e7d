Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.Management
Imports System.Xml.XPath
Imports System.Drawing.Imaging
Imports System.Windows.Forms.VisualStyles
Imports System.Web
Imports System.Web.HttpUtility
Imports System.Math
Imports DevPower.Net.WebVersionCheck
Imports DevPower.Net
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

End Class
