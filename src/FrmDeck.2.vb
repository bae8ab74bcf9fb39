Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class FrmDeck
    Inherits System.Windows.Forms.Form
End Class
