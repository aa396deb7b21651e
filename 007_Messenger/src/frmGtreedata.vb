''' <summary>
''' Lets the user pick an FID from tzFolder or tzOarchives, from a tree or a drop-down list, and
''' hands the choice back through gFindSQL. Callers set the shared mstrTable and mstrWhere before
''' showing the dialog. Load builds the top tree level and fills Cbo1. Selecting a node loads its
''' children and copies its Tag into Cbo1. OK copies Cbo1's text into gFindSQL.
''' </summary>
Public Class frmGtreedata
    Inherits System.Windows.Forms.Form

    Public Shared mstrTable As String
    Public Shared mstrWhere As String
#Region " Windows 窗体设计器生成的代码 "
#End Region

    Private Sub frmGtreedata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        CancelButton = cmdClose
        AcceptButton = cmdOK
        ' Cleared first so that closing with Cancel leaves gFindSQL empty instead of holding an
        ' earlier pick.
        gFindSQL = ""
        ' Any other table name leaves both the tree and the list empty.
        Select Case mstrTable
            Case "tzFolder"
                gGetTree1(tvwMnu.Nodes, "F01", "FID", "F02", mstrTable, "K0", mstrWhere)
                If Len(mstrWhere) = 0 Then
                    ' With no filter the table name is bracketed; otherwise mstrWhere is appended
                    ' after WHERE as raw SQL text.
                    ReadDataFromDBC(gstrConnSQL, "select FID from [" & mstrTable & "]", Cbo1)
                Else
                    ReadDataFromDBC(gstrConnSQL, "select FID from " & mstrTable & " WHERE " & mstrWhere, Cbo1)
                End If
            Case "tzOarchives"
                gGetTree1(tvwMnu.Nodes, "F01", "FID", "F02", mstrTable, "D0", mstrWhere)
                If Len(mstrWhere) = 0 Then
                    ReadDataFromDBC(gstrConnSQL, "select FID from [" & mstrTable & "]", Cbo1)
                Else
                    ReadDataFromDBC(gstrConnSQL, "select FID from " & mstrTable & " WHERE " & mstrWhere, Cbo1)
                End If

        End Select

        tvwMnu.ExpandAll()
        MsgBar(Nothing, False)
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        On Error Resume Next
        gFindSQL = Cbo1.Text
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
    Private Sub tvwMnu_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwMnu.AfterSelect


        On Error Resume Next

        Select Case mstrTable
            Case "tzFolder", "tzOarchives"
                ' Children are loaded under the selected node, passing its Tag where Load passes
                ' the fixed root value.
                gGetTree1(e.Node.Nodes, "F01", "FID", "F02", mstrTable, e.Node.Tag, mstrWhere)
        End Select
        tvwMnu.ExpandAll()

        Cbo1.Text = e.Node.Tag

    End Sub
End Class
