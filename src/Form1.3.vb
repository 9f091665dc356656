Imports System
Imports System.IO.Ports
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Color


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " Menu Handlers (alphabetical)"



#End Region

#Region " Speed Log"


#End Region

#Region " Control Handlers"

#Region " Analyze Panel Handlers"

#End Region

#End Region

End Class
