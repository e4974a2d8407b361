' Declares three delegate types on the form, each matching a method that takes one string
' argument.
Partial Public Class frmTiming
    Inherits System.Windows.Forms.Form

#Region " Delegates & Threadworks "
    Delegate Sub dgvPaintCurrCB(ByVal sText As String)

    Delegate Sub dgvPaintFinCB(ByVal sText As String)

    Delegate Sub dgvPaintStaCB(ByVal sText As String)

#End Region

End Class
