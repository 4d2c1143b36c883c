Option Strict Off
Option Explicit On

Imports FlexCell
Imports System
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports C1.C1PrintDocument
Imports C1.Win.C1PrintPreview
Imports System.Windows.Forms
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form
End Class
