Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports JRO

Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
