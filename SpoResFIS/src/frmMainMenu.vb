''' <summary>
''' Keeps a BindingSource, OleDb data adapter, DataSet, string and integer as shared instance state.
''' </summary>
Public Class frmMainMenu
    Dim objBS As BindingSource
    Dim objDA As OleDb.OleDbDataAdapter
    Dim objDS As DataSet
    Dim strTab As String
    Dim intID As Integer

End Class
