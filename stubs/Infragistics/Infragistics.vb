' Stand-in for the Infragistics text editor, which can't be had: only the members that Messenger
' calls, built on WinForms. A text box with buttons at its right; a click on one raises
' EditorButtonClick.
Imports System.ComponentModel

Namespace Global.Infragistics.Win

    ''' <summary>
    ''' Wraps a WinForms TextBox in a control, and each EditorButton added to ButtonsRight becomes a
    ''' docked button. ImageHAlign is never read, and BeginInit and EndInit do nothing.
    ''' </summary>
    Public Enum HAlign
        Center
    End Enum

    Public Class Appearance
        Public Property Image As Object
        Public Property ImageHAlign As HAlign
    End Class

End Namespace

Namespace Global.Infragistics.Win.UltraWinEditors

    Public Class EditorButton
        Public Property Appearance As Infragistics.Win.Appearance
    End Class

    Public Class EditorButtonEventArgs
        Inherits EventArgs
    End Class

    Public Class UltraTextEditor
        Inherits Control
        Implements ISupportInitialize

        Private WithEvents mText As New TextBox
        Public Event EditorButtonClick(ByVal sender As Object, ByVal e As EditorButtonEventArgs)
        Public ReadOnly ButtonsRight As New EditorButtonCollection(Me)

        Public Sub New()
            mText.Dock = DockStyle.Fill
            Controls.Add(mText)
        End Sub

        Public Overrides Property Text As String
            Get
                If mText Is Nothing Then Return MyBase.Text
                Return mText.Text
            End Get
            Set(ByVal value As String)
                If mText Is Nothing Then MyBase.Text = value Else mText.Text = value
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return mText.MaxLength
            End Get
            Set(ByVal value As Integer)
                mText.MaxLength = value
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return mText.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                mText.ReadOnly = value
            End Set
        End Property

        Private Sub mText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mText.TextChanged
            OnTextChanged(e)
        End Sub

        Friend Sub AddButton(ByVal item As EditorButton)
            Dim b As New Button
            b.Dock = DockStyle.Right
            b.Width = 22
            If item.Appearance IsNot Nothing Then b.Image = TryCast(item.Appearance.Image, Image)
            If b.Image Is Nothing Then b.Text = "..."
            AddHandler b.Click, Sub() RaiseEvent EditorButtonClick(Me, New EditorButtonEventArgs)
            Controls.Add(b)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)

        Private ReadOnly mOwner As UltraTextEditor

        Friend Sub New(ByVal owner As UltraTextEditor)
            mOwner = owner
        End Sub

        ''' <summary>
        ''' Only insertion is handled here, so removing or clearing buttons leaves their controls on
        ''' the editor.
        ''' </summary>
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As EditorButton)
            MyBase.InsertItem(index, item)
            mOwner.AddButton(item)
        End Sub
    End Class

End Namespace
