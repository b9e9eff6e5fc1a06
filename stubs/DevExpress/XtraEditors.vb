' Stand-in for the DevExpress WinForms suite: each type derives from the WinForms control that does the work.
Namespace DevExpress.XtraEditors
    Public Class XtraForm
        Inherits Form
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize

        Private eBorderStyle As DevExpress.XtraEditors.Controls.BorderStyles = DevExpress.XtraEditors.Controls.BorderStyles.Default

        Public Sub New()
            Appearance = New DevExpress.Utils.AppearanceObject(Me)
        End Sub

        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
            Get
                Return eBorderStyle
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Controls.BorderStyles)
                eBorderStyle = value
                MyBase.BorderStyle = BorderStyleHelper.ToWinForms(value)
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements System.ComponentModel.ISupportInitialize

        Public Sub New()
            Appearance = New DevExpress.Utils.AppearanceObject(Me)
        End Sub

        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class BaseStyleControl
        Inherits Button

        Public Sub New()
            Appearance = New DevExpress.Utils.AppearanceObject(Me)
        End Sub

        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
    End Class

    Public Class SimpleButton
        Inherits BaseStyleControl

        Private eButtonStyle As DevExpress.XtraEditors.Controls.BorderStyles = DevExpress.XtraEditors.Controls.BorderStyles.Default

        ''' <summary>
        ''' HotFlat, Style3D, Office2003 and Default all give the standard WinForms button look
        ''' rather than distinct styles as in the suite.
        ''' </summary>
        Public Property ButtonStyle As DevExpress.XtraEditors.Controls.BorderStyles
            Get
                Return eButtonStyle
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Controls.BorderStyles)
                eButtonStyle = value
                Select Case value
                    Case DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, DevExpress.XtraEditors.Controls.BorderStyles.Simple, DevExpress.XtraEditors.Controls.BorderStyles.Flat, DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
                        FlatStyle = System.Windows.Forms.FlatStyle.Flat
                        FlatAppearance.BorderSize = If(value = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, 0, 1)
                    Case Else
                        FlatStyle = System.Windows.Forms.FlatStyle.Standard
                End Select
            End Set
        End Property

        Public Property ImageAlignment As DevExpress.Utils.HorzAlignment
            Get
                Select Case ImageAlign
                    Case ContentAlignment.MiddleLeft, ContentAlignment.TopLeft, ContentAlignment.BottomLeft
                        Return DevExpress.Utils.HorzAlignment.Near
                    Case ContentAlignment.MiddleRight, ContentAlignment.TopRight, ContentAlignment.BottomRight
                        Return DevExpress.Utils.HorzAlignment.Far
                    Case Else
                        Return DevExpress.Utils.HorzAlignment.Center
                End Select
            End Get
            Set(ByVal value As DevExpress.Utils.HorzAlignment)
                Select Case value
                    Case DevExpress.Utils.HorzAlignment.Near
                        ImageAlign = ContentAlignment.MiddleLeft
                    Case DevExpress.Utils.HorzAlignment.Far
                        ImageAlign = ContentAlignment.MiddleRight
                    Case Else
                        ImageAlign = ContentAlignment.MiddleCenter
                End Select
            End Set
        End Property

        Public Property AllowFocus As Boolean
            Get
                Return GetStyle(ControlStyles.Selectable)
            End Get
            Set(ByVal value As Boolean)
                SetStyle(ControlStyles.Selectable, value)
            End Set
        End Property

        ' The caption uses the whole button, as the suite's buttons draw it: WinForms keeps 4 px on each side,
        ' where a low button's line does not fit and Mono draws none. A disabled button's caption is grey.
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Image Is Nothing AndAlso ClientSize.Height - 8 < Font.Height Then
                TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub
    End Class

    Public Class TextEdit
        Inherits TextBox

        Private ReadOnly oProperties As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

        Public Sub New()
            oProperties = CreateProperties()
        End Sub

        Protected Overridable Function CreateProperties() As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            Return New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit(Me)
        End Function

        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            Get
                Return oProperties
            End Get
        End Property

        ''' <summary>
        ''' Reading always gives the Text string, whatever was assigned: setting 5 reads back "5",
        ''' and Nothing or DBNull reads back "". The suite's EditValue keeps the assigned object
        ''' until the user edits.
        ''' </summary>
        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse TypeOf value Is DBNull Then Text = "" Else Text = value.ToString
            End Set
        End Property
    End Class

    Public Class ButtonEdit
        Inherits TextEdit

        Private ReadOnly lButtons As New List(Of Button)

        Public Event ButtonClick As DevExpress.XtraEditors.Controls.ButtonPressedEventHandler

        ''' <summary>
        ''' Properties.TextEditStyle is never applied to ButtonEdit or its subclasses, so the text
        ''' stays editable under DisableTextEditor and visible under HideTextEditor, unlike the
        ''' suite.
        ''' </summary>
        Public Sub New()
            AddHandler Properties.Buttons.Changed, AddressOf Buttons_Changed
        End Sub

        Protected Overrides Function CreateProperties() As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            Return New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit(Me)
        End Function

        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
            Get
                Return CType(MyBase.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
            End Get
        End Property

        Protected Overridable ReadOnly Property ShowButtons As Boolean
            Get
                Return True
            End Get
        End Property

        Private Sub Buttons_Changed(ByVal sender As Object, ByVal e As EventArgs)
            RefreshButtons()
        End Sub

        Protected Sub RefreshButtons()
            For Each b As Button In lButtons
                Controls.Remove(b)
                b.Dispose()
            Next
            lButtons.Clear()
            If Not ShowButtons Then Return
            For Each eb As DevExpress.XtraEditors.Controls.EditorButton In Properties.Buttons
                If Not eb.Visible Then Continue For
                Dim b As New Button
                b.Tag = eb
                b.Dock = If(eb.IsLeft, DockStyle.Left, DockStyle.Right)
                b.Width = If(eb.Width > 0, eb.Width, 18)
                b.Cursor = Cursors.Default
                b.Enabled = eb.Enabled
                b.TabStop = False
                ' Predefined kinds get a plain text caption instead of the suite's drawn glyph,
                ' and the Glyph kind with no image and no caption falls through to "...".
                If eb.Image IsNot Nothing Then
                    b.Image = eb.Image
                ElseIf eb.Caption <> "" Then
                    b.Text = eb.Caption
                ElseIf eb.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Combo OrElse eb.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown Then
                    b.Text = "v"
                ElseIf eb.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Close Then
                    b.Text = "x"
                Else
                    b.Text = "..."
                End If
                AddHandler b.Click, AddressOf Button_Click
                lButtons.Add(b)
                Controls.Add(b)
            Next
        End Sub

        Private Sub Button_Click(ByVal sender As Object, ByVal e As EventArgs)
            OnButtonClick(New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(CType(CType(sender, Button).Tag, DevExpress.XtraEditors.Controls.EditorButton)))
        End Sub

        Protected Overridable Sub OnButtonClick(ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
            RaiseEvent ButtonClick(Me, e)
        End Sub
    End Class

    Public Class ColorEdit
        Inherits ButtonEdit

        Private cColor As System.Drawing.Color = System.Drawing.Color.Empty

        Public Property Color As System.Drawing.Color
            Get
                Return cColor
            End Get
            Set(ByVal value As System.Drawing.Color)
                cColor = value
                BackColor = If(value.IsEmpty, SystemColors.Window, System.Drawing.Color.FromArgb(255, value))
                Text = If(value.IsEmpty, "", value.R & "," & value.G & "," & value.B)
            End Set
        End Property

        Public Shadows Property EditValue As Object
            Get
                Return cColor
            End Get
            Set(ByVal value As Object)
                If TypeOf value Is System.Drawing.Color Then Color = CType(value, System.Drawing.Color) Else Color = System.Drawing.Color.Empty
            End Set
        End Property

        ''' <summary>
        ''' A ColorEdit starts with no buttons here, so this dialog opens only from a button the
        ''' caller adds. The suite's ColorEdit has its own drop-down button and a popup color
        ''' picker.
        ''' </summary>
        Protected Overrides Sub OnButtonClick(ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
            Using dlg As New ColorDialog
                dlg.Color = cColor
                If dlg.ShowDialog(Me) = DialogResult.OK Then Color = dlg.Color
            End Using
            MyBase.OnButtonClick(e)
        End Sub
    End Class

    Public Class ComboBoxEdit
        Inherits ComboBox

        Public Sub New()
            Properties = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox(Me)
        End Sub

        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemComboBox

        Public Property EditValue As Object
            Get
                If SelectedItem IsNot Nothing Then Return SelectedItem
                Return Text
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse TypeOf value Is DBNull Then
                    SelectedIndex = -1
                    Text = ""
                ElseIf Items.Contains(value) Then
                    SelectedItem = value
                Else
                    Text = value.ToString
                End If
            End Set
        End Property
    End Class

    Public Class CheckEdit
        Inherits CheckBox

        Public Sub New()
            Properties = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit(Me)
        End Sub

        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse TypeOf value Is DBNull Then Checked = False Else Checked = CBool(value)
            End Set
        End Property
    End Class

    Public Class PictureEdit
        Inherits PictureBox

        Public Sub New()
            Properties = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit(Me)
        End Sub

        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit

        Public Property EditValue As Object
            Get
                Return Image
            End Get
            Set(ByVal value As Object)
                If TypeOf value Is Image Then
                    Image = CType(value, Image)
                ElseIf TypeOf value Is Byte() Then
                    Image = Image.FromStream(New IO.MemoryStream(CType(value, Byte())))
                Else
                    Image = Nothing
                End If
            End Set
        End Property
    End Class

    Public Class ListBoxControl
        Inherits ListBox

        Private eBorderStyle As DevExpress.XtraEditors.Controls.BorderStyles = DevExpress.XtraEditors.Controls.BorderStyles.Default

        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
            Get
                Return eBorderStyle
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Controls.BorderStyles)
                eBorderStyle = value
                MyBase.BorderStyle = BorderStyleHelper.ToWinForms(value)
            End Set
        End Property

        Public ReadOnly Property ItemCount As Integer
            Get
                Return Items.Count
            End Get
        End Property
    End Class

    Friend Module BorderStyleHelper
        Public Function ToWinForms(ByVal value As DevExpress.XtraEditors.Controls.BorderStyles) As BorderStyle
            ' Default gives Fixed3D here, where the suite draws its skin's border. Simple, Flat,
            ' HotFlat, UltraFlat and Office2003 all collapse to the one FixedSingle line.
            Select Case value
                Case DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
                    Return System.Windows.Forms.BorderStyle.None
                Case DevExpress.XtraEditors.Controls.BorderStyles.Style3D, DevExpress.XtraEditors.Controls.BorderStyles.Default
                    Return System.Windows.Forms.BorderStyle.Fixed3D
                Case Else
                    Return System.Windows.Forms.BorderStyle.FixedSingle
            End Select
        End Function
    End Module
End Namespace
