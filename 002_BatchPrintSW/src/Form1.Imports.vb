Imports Microsoft.Office.Interop.Excel
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.OleDb
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

End Class
