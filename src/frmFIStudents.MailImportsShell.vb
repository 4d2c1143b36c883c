Imports System.Data.OleDb
Imports System
Imports fi.GlobalModule.modGlobal
Imports System.Net.Mail
Imports System.Math
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


#End Region

End Class
