Option Explicit On

Imports System.math
Imports System.IO.Ports
Imports Microsoft.Win32

Imports System.Globalization.CultureInfo
Imports System.Globalization.NumberStyles
Imports Microsoft.VisualBasic

Partial Public Class C300
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
