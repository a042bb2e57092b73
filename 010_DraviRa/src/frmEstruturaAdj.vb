' Gives the form OleDb command, adapter, builder, DataSet and DataTable fields, each initially
' Nothing.
Imports System.Data.OleDb
Public Class frmEstruturaAdj
    Dim sCommand As OleDbCommand
    Dim sAdapter As OleDbDataAdapter
    Dim sBuilder As OleDbCommandBuilder
    Dim sDs As DataSet
    Dim sTable As DataTable


End Class
