''' <summary>
''' Text dialog with Close and output buttons; btOUT hands the T1 control to gOUTtext.
''' </summary>
Public Class frmGwrite
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

#End Region


    Private Sub frmGwrite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Pressing Esc triggers cmdClose, which returns Cancel.
        CancelButton = cmdClose
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
    Private Sub btOUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOUT.Click
        gOUTtext(T1)
    End Sub
End Class
