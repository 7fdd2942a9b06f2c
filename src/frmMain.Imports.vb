Imports System.Net.Sockets
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Media

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


End Class
