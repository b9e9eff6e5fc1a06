' Stand-in for the DevExpress WinForms suite: editor settings (Properties) applied to the owner control.
Namespace DevExpress.XtraEditors.Repository
    Public Class RepositoryItem
        Implements System.ComponentModel.ISupportInitialize

        Protected ReadOnly oOwner As Control

        Public Sub New(ByVal owner As Control)
            oOwner = owner
            Appearance = New DevExpress.Utils.AppearanceObject(owner)
        End Sub

        Public ReadOnly Property Owner As Control
            Get
                Return oOwner
            End Get
        End Property

        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        ''' <summary>
        ''' AutoHeight, BorderStyle, LookAndFeel and AppearanceDisabled are only stored and never
        ''' reach the owner control. In the suite they change how the editor is drawn and sized.
        ''' </summary>
        Public Property AutoHeight As Boolean = True
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles = DevExpress.XtraEditors.Controls.BorderStyles.Default

        ''' <summary>
        ''' When the owner is not a text box this value is only stored, so the user can still change
        ''' a read-only CheckEdit or ComboBoxEdit, unlike in the suite.
        ''' </summary>
        Public Overridable Property [ReadOnly] As Boolean

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Public Sub New(ByVal owner As Control)
            MyBase.New(owner)
        End Sub

        Public Property MaxLength As Integer
            Get
                If TypeOf oOwner Is TextBoxBase Then Return CType(oOwner, TextBoxBase).MaxLength
                If TypeOf oOwner Is ComboBox Then Return CType(oOwner, ComboBox).MaxLength
                Return 0
            End Get
            Set(ByVal value As Integer)
                If TypeOf oOwner Is TextBoxBase Then CType(oOwner, TextBoxBase).MaxLength = value
                If TypeOf oOwner Is ComboBox Then CType(oOwner, ComboBox).MaxLength = value
            End Set
        End Property

        Public Property PasswordChar As Char
            Get
                If TypeOf oOwner Is TextBox Then Return CType(oOwner, TextBox).PasswordChar
                Return Nothing
            End Get
            Set(ByVal value As Char)
                If TypeOf oOwner Is TextBox Then CType(oOwner, TextBox).PasswordChar = value
            End Set
        End Property

        Public Overrides Property [ReadOnly] As Boolean
            Get
                If TypeOf oOwner Is TextBoxBase Then Return CType(oOwner, TextBoxBase).ReadOnly
                Return MyBase.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                MyBase.ReadOnly = value
                If TypeOf oOwner Is TextBoxBase Then CType(oOwner, TextBoxBase).ReadOnly = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Public Sub New(ByVal owner As Control)
            MyBase.New(owner)
        End Sub

        Public ReadOnly Property Buttons As New DevExpress.XtraEditors.Controls.EditorButtonCollection
        Public Overridable Property TextEditStyle As DevExpress.XtraEditors.Controls.TextEditStyles = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit

        Public Sub New(ByVal owner As ComboBox)
            MyBase.New(owner)
        End Sub

        Public Property AutoComplete As Boolean = True

        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return CType(oOwner, ComboBox).Items
            End Get
        End Property

        Public Property DropDownRows As Integer
            Get
                Return CType(oOwner, ComboBox).MaxDropDownItems
            End Get
            Set(ByVal value As Integer)
                CType(oOwner, ComboBox).MaxDropDownItems = Math.Max(1, Math.Min(100, value))
            End Set
        End Property

        Public Overrides Property TextEditStyle As DevExpress.XtraEditors.Controls.TextEditStyles
            Get
                Return MyBase.TextEditStyle
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Controls.TextEditStyles)
                MyBase.TextEditStyle = value
                ' DisableTextEditor and HideTextEditor both give a DropDownList, which still shows
                ' the selected text. The suite hides the text for HideTextEditor.
                If value = DevExpress.XtraEditors.Controls.TextEditStyles.Standard Then
                    CType(oOwner, ComboBox).DropDownStyle = ComboBoxStyle.DropDown
                Else
                    CType(oOwner, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
                End If
            End Set
        End Property
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem

        Private eSizeMode As DevExpress.XtraEditors.Controls.PictureSizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Clip

        Public Sub New(ByVal owner As PictureBox)
            MyBase.New(owner)
        End Sub

        ''' <summary>
        ''' ShowMenu is only stored, so no context menu appears, unlike the suite's picture editor.
        ''' </summary>
        Public Property ShowMenu As Boolean = True

        Public Property SizeMode As DevExpress.XtraEditors.Controls.PictureSizeMode
            Get
                Return eSizeMode
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Controls.PictureSizeMode)
                eSizeMode = value
                Select Case value
                    Case DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
                        CType(oOwner, PictureBox).SizeMode = PictureBoxSizeMode.StretchImage
                    Case DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
                        CType(oOwner, PictureBox).SizeMode = PictureBoxSizeMode.Zoom
                    Case Else
                        CType(oOwner, PictureBox).SizeMode = PictureBoxSizeMode.Normal
                End Select
            End Set
        End Property
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Public Sub New(ByVal owner As CheckBox)
            MyBase.New(owner)
        End Sub

        Public Property CheckStyle As DevExpress.XtraEditors.Controls.CheckStyles = DevExpress.XtraEditors.Controls.CheckStyles.Default

        Public Property Caption As String
            Get
                Return oOwner.Text
            End Get
            Set(ByVal value As String)
                oOwner.Text = value
            End Set
        End Property
    End Class
End Namespace
