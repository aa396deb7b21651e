' Edits the filetrack table one record at a time. Each input control's Tag names the column it
' shows, and ShowData copies a chosen row into the controls by those Tags. Change events set
' mEditFlag and enable Save, and cmdAdd clears the fields and sets mAddFlag. cmdSave builds an
' INSERT or an UPDATE depending on which flag is set. Inserts and deletes reload the first row and
' refill lstData, and choosing a list item reloads that FID.
Imports System.Math
Public Class frmFKtrack
    Private mDataCount As Integer
    ''' <summary>
    ''' Row position passed to ShowData; every caller here sets it to 0.
    ''' </summary>
    Private mDataIndex As Integer
    Private mSQLstring As String
    Private mAddFlag As Boolean
    Private mEditFlag As Boolean
    ''' <summary>
    ''' ID of the displayed row; the UPDATE in cmdSave_Click targets it.
    ''' </summary>
    Private mDataID As Integer

    Private Sub frmFKtrack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' ShowData looks up row columns by these Tags, so a control whose Tag is not a selected
        ' column raises an error, which On Error Resume Next skips, leaving the control unchanged.
        Me.TID.Tag = "FID"
        Me.T1.Tag = "F01"
        Me.T2.Tag = "F02"
        Me.T3.Tag = "F03"
        Me.T4.Tag = "F04"
        Me.T5.Tag = "F05"
        Me.T6.Tag = "F06"
        Me.T7.Tag = "F07"
        Me.T8.Tag = "F08"
        Me.T9.Tag = "F09"
        Me.T12.Tag = "F12"
        Me.T13.Tag = "F13"
        With Me.T8.Items
            .Clear()
            .Add("实时")
            .Add("每天")
            .Add("每周")
            .Add("每月")
        End With

        Me.HelpP.SetHelpString(Me.TID, "此处填写任务编号，不可重复，不可为空。")
        ' ID is selected for mDataID; F10 and F11 are selected but no tagged control shows them.
        mSQLstring = "SELECT FID,ID,F01,F02,F03,F04,F05,F06,F07,F08,F09,F10,F11,F12,F13 FROM filetrack"
        mDataIndex = 0
        ' On an empty table ShowData switches the form into Add mode before the list is filled.
        ShowData(mDataIndex, mSQLstring)
        ReadDataFromDB(gstrConnACESS, mSQLstring, lstData)
        Me.CancelButton = cmdClose
        MsgBar(Nothing, False) '清除状态栏信息
    End Sub
    Private Sub frmFKtrack_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        On Error Resume Next

        If mAddFlag Or mEditFlag Then
            ' When the prompt returns False the pending changes are saved before the form closes.
            If Not ShowMsgQ(MSG14) Then
                cmdSave_Click(cmdSave, New System.EventArgs)
            End If
        End If
    End Sub
    Public Sub ShowData(ByVal index As Integer, ByVal sqlstr As String)
        On Error Resume Next

        Dim ds As DataSet = New DataSet
        ds = GetDataFromDB(gstrConnACESS, sqlstr)

        ' With no rows there is nothing to show, so Add mode is entered instead.
        mDataCount = ds.Tables(0).Rows.Count
        If mDataCount = 0 Then
            cmdAdd.PerformClick()
            Exit Sub
        End If
        ' Out-of-range indexes wrap: with 5 rows, index 5 becomes 0 and index -1 becomes 4.
        If index >= ds.Tables(0).Rows.Count Then index = 0
        If index < 0 Then index = ds.Tables(0).Rows.Count - 1
        mDataID = ds.Tables(0).Rows(index).Item("ID")

        Dim ck As New CheckBox
        Dim tt As New NumericUpDown
        For Each Ctl As Control In Me.Controls
            ' Controls are matched by exact type name, so a derived control with another type name
            ' is skipped.
            If Ctl.GetType.Name = "TextBox" Or _
               Ctl.GetType.Name = "ComboBox" Or _
                Ctl.GetType.Name = "UltraTextEditor" Then
                ' Appending "" turns a DBNull value into an empty string.
                Ctl.Text = ds.Tables(0).Rows(index).Item(Ctl.Tag) & ""

            ElseIf Ctl.GetType.Name = "CheckBox" Then
                ck = CType(Ctl, System.Windows.Forms.CheckBox)
                ck.Checked = ds.Tables(0).Rows(index).Item(Ctl.Tag)
            ElseIf Ctl.GetType.Name = "NumericUpDown" Then
                tt = CType(Ctl, System.Windows.Forms.NumericUpDown)
                tt.Value = ds.Tables(0).Rows(index).Item(Ctl.Tag)
            End If
        Next
        ' FID cannot be edited on an existing record, because UPDATE leaves FID unchanged.
        Me.TID.Enabled = False

        ' Filling the controls fires the change handlers, which set mEditFlag; resetting here
        ' keeps a freshly shown record from counting as edited.
        mAddFlag = False
        mEditFlag = False
        cmdSave.Enabled = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error Resume Next
        ' Task number, T3 and T4 are required; T4 is filled only through its editor button.
        If Len(Me.TID.Text) = 0 Or Len(Me.T3.Text) = 0 Or Len(Me.T4.Text) = 0 Then
            ShowMsgEIn("有空出未填项。")
            Exit Sub
        End If

        Dim sqlstr As String

        If mAddFlag Then
            ' FID must be unique, so an insert is refused when any row already has it.
            If ReadDataCount(gstrConnACESS, "select FID from filetrack where FID='" & SqlText(Me.TID.Text) & "'") > 0 Then
                ShowMsgEIn("任务编号不能重复。")
                Exit Sub
            End If
            sqlstr = "INSERT INTO filetrack (FID,F01,F02,F03,F04,F05,F06,F07,F08,F09,F12,F13) VALUES ('" & SqlText(Me.TID.Text) & "','" & SqlText(Me.T1.Text) & "','" & SqlText(Me.T2.Text) & "','" & SqlText(Me.T3.Text) & "','" & SqlText(Me.T4.Text) & "','" _
                    & SqlText(Me.T5.Text) & "','" & Me.T6.Value & "','" & Me.T7.Value & "','" & SqlText(Me.T8.Text) & "','" & SqlText(Me.T9.Text) & "'," & Abs(CInt(Me.T12.Checked)) & ",'" & SqlText(Me.T13.Text) & "')"

            If UpdateData(gstrConnACESS, sqlstr) Then
                ' After an insert the form shows the first row, which need not be the new record.
                mDataIndex = 0
                ShowData(mDataIndex, mSQLstring)
                ReadDataFromDB(gstrConnACESS, mSQLstring, lstData)
                ShowMsgIn(MSG22)
            End If
        ElseIf mEditFlag Then
            ' LEtime gets the current time as text in the local date format.
            sqlstr = "UPDATE filetrack SET F01='" & SqlText(Me.T1.Text) & "',F02 ='" & SqlText(Me.T2.Text) & "',F03='" & SqlText(Me.T3.Text) & "',F04='" & SqlText(Me.T4.Text) & "',F05='" & SqlText(Me.T5.Text) _
                   & "',F06='" & Me.T6.Value & "',F07='" & Me.T7.Value & "',F08='" & SqlText(Me.T8.Text) & "',F09='" & SqlText(Me.T9.Text) & "',F12=" & Abs(CInt(Me.T12.Checked)) & ",F13='" & SqlText(Me.T13.Text) & "',LEtime='" & Now & "' WHERE ID=" & mDataID
            If UpdateData(gstrConnACESS, sqlstr) Then
                ' The list is not refreshed after an update, and the edited record stays on
                ' screen.
                mEditFlag = False
                cmdSave.Enabled = False
                ShowMsgIn(MSG22)
            End If
        End If
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        On Error Resume Next
        ' The save prompt is offered only when the table already has rows.
        If ReadDataCount(gstrConnACESS, "select F01 from filetrack") > 0 Then
            If mAddFlag Or mEditFlag Then
                If Not ShowMsgQ(MSG14) Then
                    cmdSave.PerformClick()
                End If
            End If
        End If

        ' T8 and T13 keep their current selection, and T12 starts checked.
        Me.TID.Enabled = True
        Me.TID.Text = ""
        Me.T1.Text = ""
        Me.T2.Text = ""
        Me.T3.Text = ""
        Me.T4.Text = ""
        Me.T5.Text = ""
        Me.T6.Text = ""
        Me.T7.Text = ""
        Me.T9.Text = ""
        Me.T12.Checked = True

        ' Clearing the fields above fired the change handlers and set mEditFlag; it is reset here
        ' so cmdSave takes the INSERT branch.
        mAddFlag = True
        mEditFlag = False
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        On Error Resume Next

        If Len(Me.TID.Text) = 0 Then
            ShowMsgEIn(MSG16)
            Exit Sub
        End If

        If ShowMsgQ(MSG15) Then
            ' Deletes every row with this FID.
            Dim sqlstr As String = "DELETE FROM filetrack WHERE FID='" & SqlText(Me.TID.Text) & "'"
            If UpdateData(gstrConnACESS, sqlstr) Then

                mDataIndex = 0
                ShowData(mDataIndex, mSQLstring)
                ReadDataFromDB(gstrConnACESS, mSQLstring, lstData)
            End If
        End If
    End Sub

    ''' <summary>
    ''' T4 is not listed here; its editor button sets the edit flag itself.
    ''' </summary>
    Private Sub TChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1.TextChanged, T5.TextChanged, T3.TextChanged, T2.TextChanged, T9.TextChanged, _
                     T6.TextChanged, T7.TextChanged
        mEditFlag = True
        cmdSave.Enabled = True
    End Sub
    Private Sub T8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T8.SelectedIndexChanged, T13.SelectedIndexChanged
        On Error Resume Next
        mEditFlag = True
        cmdSave.Enabled = True
    End Sub
    Private Sub T12_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T12.CheckedChanged
        mEditFlag = True
        cmdSave.Enabled = True
    End Sub
    Private Sub lstData_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstData.SelectedIndexChanged
        On Error Resume Next

        Dim str As String = Me.lstData.SelectedItem
        If Len(str) > 0 Then
            ' Loads only the chosen FID, so ShowData's index 0 is that record.
            Dim sqlstr As String = "SELECT FID,ID,F01,F02,F03,F04,F05,F06,F07,F08,F09,F10,F11,F12,F13 FROM filetrack where FID='" & SqlText(str) & "'"
            mDataIndex = 0
            ShowData(mDataIndex, sqlstr)
        End If
    End Sub
    Private Sub T4_EditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs) Handles T4.EditorButtonClick
        Dim fd As New frmGtreedata
        ' The table and filter are set on frmGtreedata itself, not on the instance fd that is
        ' shown.
        frmGtreedata.mstrTable = "tzFolder"
        frmGtreedata.mstrWhere = "FID IN (SELECT F01 FROM tzFolderz1 WHERE F08=1 AND F02='" & SqlText(gUserJiao) & "')"
        fd.ShowDialog()
        ' gFindSQL carries the FID picked in the dialog and is used in the queries below.
        If Len(gFindSQL) > 0 Then
            Dim mySQL As String = "select F02 from tzFolder WHERE FID='" & SqlText(gFindSQL) & "'"

            ' A folder whose F02 is "K0" is refused as a target.
            If ReadDataOne(gstrConnSQL, mySQL) = "K0" Then
                ShowMsgEIn("这是一个文档项目，不可往此添加文件。")
                fd.Dispose()
                Exit Sub
            End If
            mEditFlag = True
            Me.cmdSave.Enabled = True
            Me.T4.Text = gFindSQL
            ' T5 takes the selected folder's F01 from tzFolder.
            Me.T5.Text = ReadDataOne(gstrConnSQL, "select F01 from tzFolder where FID='" & SqlText(gFindSQL) & "'")
        End If
        fd.Dispose()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so text fits inside a quoted SQL literal, e.g. a'b becomes a''b.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
End Class
