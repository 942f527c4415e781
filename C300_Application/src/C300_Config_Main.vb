#Region "Imports Statments"
Imports System.IO.Ports
#End Region

Partial Public Class C300
    Inherits System.Windows.Forms.Form

#Region "C300 Button Box"
#End Region

End Class
