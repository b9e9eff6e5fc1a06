Imports System.Io
Imports System.Runtime.InteropServices
Imports DevExpress.XtraBars
Imports BorlandStyles
Imports SytaVan.CLN__STD

Partial Public Class FRMMENU
    Inherits SytaVan.FRM__CHIL

    Public Overridable Sub InitializeComponentOld()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMMENU))
        Me.cmdMenu = New SytaVan.NTSButton
        Me.mnuPop = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.lbMenu = New SytaVan.NTSLabel
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmPopup.Appearance.Options.UseBackColor = True
        Me.frmPopup.Appearance.Options.UseImage = True
        '
        'cmdMenu
        '
        Me.cmdMenu.Location = New System.Drawing.Point(185, 19)
        Me.cmdMenu.Name = "cmdMenu"
        Me.cmdMenu.Size = New System.Drawing.Size(92, 29)
        Me.cmdMenu.TabIndex = 0
        Me.cmdMenu.Text = "Menu"
        '
        'mnuPop
        '
        Me.mnuPop.AllowDrop = True
        Me.mnuPop.Name = "mnuPop"
        Me.mnuPop.Size = New System.Drawing.Size(61, 4)
        '
        'lbMenu
        '
        Me.lbMenu.AllowDrop = True
        Me.lbMenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbMenu.Location = New System.Drawing.Point(0, 0)
        Me.lbMenu.Name = "lbMenu"
        Me.lbMenu.BackColor = System.Drawing.Color.Transparent
        Me.lbMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.lbMenu.Size = New System.Drawing.Size(292, 65)
        Me.lbMenu.TabIndex = 5
        '
        'FRMMENU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(291, 65)
        Me.Controls.Add(Me.cmdMenu)
        Me.Controls.Add(Me.lbMenu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FRMMENU"
        Me.Text = "BUS.NET"
        Me.ResumeLayout(False)

    End Sub

    Public Overridable Sub InitializeComponentDock()
        Me.components = New System.ComponentModel.Container
        Me.cmdMenuDock = New System.Windows.Forms.LinkLabel
        Me.cmdMenuDock1 = New System.Windows.Forms.LinkLabel
        Me.cmdMenuDock2 = New System.Windows.Forms.LinkLabel
        Me.cmdPrgDock1 = New System.Windows.Forms.LinkLabel
        Me.cmdPrgDock2 = New System.Windows.Forms.LinkLabel
        Me.cmdDockPassaa = New System.Windows.Forms.LinkLabel
        Me.cmdDockEsci = New System.Windows.Forms.LinkLabel
        Me.pnDockLeft = New System.Windows.Forms.Panel
        Me.pnDockRight = New System.Windows.Forms.Panel
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.mnuPop = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SuspendLayout()
        '
        'cmdMenuDock
        '
        Me.cmdMenuDock.ActiveLinkColor = System.Drawing.Color.White
        Me.cmdMenuDock.BackColor = System.Drawing.Color.Transparent
        Me.cmdMenuDock.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMenuDock.LinkColor = System.Drawing.Color.White
        Me.cmdMenuDock.Location = New System.Drawing.Point(96, 0)
        Me.cmdMenuDock.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.cmdMenuDock.Name = "cmdMenuDock"
        Me.cmdMenuDock.Size = New System.Drawing.Size(95, 22)
        Me.cmdMenuDock.TabIndex = 1
        Me.cmdMenuDock.TabStop = True
        Me.cmdMenuDock.Text = "Menu comp."
        Me.cmdMenuDock.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdMenuDock.VisitedLinkColor = System.Drawing.Color.White
        '
        'mnuPop
        '
        Me.NotifyIcon1.Visible = True
        Me.mnuPop.AllowDrop = True
        Me.mnuPop.Name = "mnuPop"
        Me.mnuPop.Size = New System.Drawing.Size(61, 4)
        '
        'cmdMenuDock1
        '
        Me.cmdMenuDock1.ActiveLinkColor = System.Drawing.Color.White
        Me.cmdMenuDock1.BackColor = System.Drawing.Color.Transparent
        Me.cmdMenuDock1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMenuDock1.LinkColor = System.Drawing.Color.White
        Me.cmdMenuDock1.Location = New System.Drawing.Point(192, 0)
        Me.cmdMenuDock1.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.cmdMenuDock1.Name = "cmdMenuDock1"
        Me.cmdMenuDock1.Size = New System.Drawing.Size(100, 22)
        Me.cmdMenuDock1.TabIndex = 1
        Me.cmdMenuDock1.TabStop = True
        Me.cmdMenuDock1.Text = "Menu custom 1"
        Me.cmdMenuDock1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdMenuDock1.VisitedLinkColor = System.Drawing.Color.White
        '
        'cmdMenuDock2
        '
        Me.cmdMenuDock2.ActiveLinkColor = System.Drawing.Color.White
        Me.cmdMenuDock2.BackColor = System.Drawing.Color.Transparent
        Me.cmdMenuDock2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMenuDock2.LinkColor = System.Drawing.Color.White
        Me.cmdMenuDock2.Location = New System.Drawing.Point(298, 0)
        Me.cmdMenuDock2.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.cmdMenuDock2.Name = "cmdMenuDock2"
        Me.cmdMenuDock2.Size = New System.Drawing.Size(100, 22)
        Me.cmdMenuDock2.TabIndex = 2
        Me.cmdMenuDock2.TabStop = True
        Me.cmdMenuDock2.Text = "Menu custom 2"
        Me.cmdMenuDock2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdMenuDock2.VisitedLinkColor = System.Drawing.Color.White
        '
        'cmdPrgDock1
        '
        Me.cmdPrgDock1.ActiveLinkColor = System.Drawing.Color.White
        Me.cmdPrgDock1.BackColor = System.Drawing.Color.Transparent
        Me.cmdPrgDock1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPrgDock1.LinkColor = System.Drawing.Color.White
        Me.cmdPrgDock1.Location = New System.Drawing.Point(414, 0)
        Me.cmdPrgDock1.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.cmdPrgDock1.Name = "cmdPrg1"
        Me.cmdPrgDock1.Size = New System.Drawing.Size(100, 22)
        Me.cmdPrgDock1.TabIndex = 3
        Me.cmdPrgDock1.TabStop = True
        Me.cmdPrgDock1.Text = "Progr. pers. 1"
        Me.cmdPrgDock1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPrgDock1.VisitedLinkColor = System.Drawing.Color.White
        '
        'cmdPrgDock2
        '
        Me.cmdPrgDock2.ActiveLinkColor = System.Drawing.Color.White
        Me.cmdPrgDock2.BackColor = System.Drawing.Color.Transparent
        Me.cmdPrgDock2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPrgDock2.LinkColor = System.Drawing.Color.White
        Me.cmdPrgDock2.Location = New System.Drawing.Point(520, 0)
        Me.cmdPrgDock2.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.cmdPrgDock2.Name = "cmdPrg2"
        Me.cmdPrgDock2.Size = New System.Drawing.Size(100, 22)
        Me.cmdPrgDock2.TabIndex = 4
        Me.cmdPrgDock2.TabStop = True
        Me.cmdPrgDock2.Text = "Progr. pers. 2"
        Me.cmdPrgDock2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPrgDock2.VisitedLinkColor = System.Drawing.Color.White
        '
        'cmdDockPassaa
        '
        Me.cmdDockPassaa.ActiveLinkColor = System.Drawing.Color.White
        Me.cmdDockPassaa.BackColor = System.Drawing.Color.Transparent
        Me.cmdDockPassaa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDockPassaa.LinkColor = System.Drawing.Color.White
        Me.cmdDockPassaa.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.cmdDockPassaa.Location = New System.Drawing.Point(626, 0)
        Me.cmdDockPassaa.Name = "cmdPassaa"
        Me.cmdDockPassaa.Size = New System.Drawing.Size(102, 22)
        Me.cmdDockPassaa.TabIndex = 5
        Me.cmdDockPassaa.TabStop = True
        Me.cmdDockPassaa.Text = "Recenti/Passa a"
        Me.cmdDockPassaa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdDockPassaa.VisitedLinkColor = System.Drawing.Color.White
        '
        'cmdDockEsci
        '
        Me.cmdDockEsci.ActiveLinkColor = System.Drawing.Color.White
        Me.cmdDockEsci.BackColor = System.Drawing.Color.Transparent
        Me.cmdDockEsci.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDockEsci.LinkColor = System.Drawing.Color.White
        Me.cmdDockEsci.Location = New System.Drawing.Point(734, 0)
        Me.cmdDockEsci.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.cmdDockEsci.Name = "cmdEsci"
        Me.cmdDockEsci.Size = New System.Drawing.Size(51, 22)
        Me.cmdDockEsci.TabIndex = 6
        Me.cmdDockEsci.TabStop = True
        Me.cmdDockEsci.Text = "Esci"
        Me.cmdDockEsci.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdDockEsci.VisitedLinkColor = System.Drawing.Color.White
        '
        'pnDockLeft
        '
        Me.pnDockLeft.BackColor = System.Drawing.Color.Transparent
        Me.pnDockLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnDockLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnDockLeft.Name = "pnDockLeft"
        Me.pnDockLeft.Size = New System.Drawing.Size(90, 22)
        Me.pnDockLeft.TabIndex = 7
        Me.pnDockLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        AddHandler Me.pnDockLeft.DoubleClick, AddressOf pnDock_DoubleClick
        '
        'pnDockRight
        '
        Me.pnDockRight.BackColor = System.Drawing.Color.Transparent
        Me.pnDockRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnDockRight.Location = New System.Drawing.Point(790, 0)
        Me.pnDockRight.Name = "pnDockRight"
        Me.pnDockRight.Size = New System.Drawing.Size(51, 25)
        Me.pnDockRight.TabIndex = 8
        Me.pnDockRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        AddHandler Me.pnDockRight.DoubleClick, AddressOf pnDockRight_DoubleClick
        '
        'FRMMENU
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(837, 22)
        Me.Controls.Add(Me.pnDockRight)
        Me.Controls.Add(Me.pnDockLeft)
        Me.Controls.Add(Me.cmdDockEsci)
        Me.Controls.Add(Me.cmdDockPassaa)
        Me.Controls.Add(Me.cmdPrgDock2)
        Me.Controls.Add(Me.cmdPrgDock1)
        Me.Controls.Add(Me.cmdMenuDock2)
        Me.Controls.Add(Me.cmdMenuDock1)
        Me.Controls.Add(Me.cmdMenuDock)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMMENU"
        Me.ShowIcon = False
        Me.Text = "FRMMENU"
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Rebuilds the popup before each showing: drops "Passa a" entries whose windows are closed and
    ''' reloads the recent list.
    ''' </summary>
    Public Overridable Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        ' bFlg, MenuChild and the later lConta loops only serve the block that runs after the
        ' popup opens at a control. arrRecent is filled by oMenu.GetRecent, and sText and lPos
        ' carry each recent entry through the marker reordering and the first-space split.
        Dim bFlg As Boolean = False
        Dim lConta As Integer
        Dim MenuChild As ToolStripItem = Nothing
        Dim lPos As Integer
        Dim strArray() As String
        Dim sText As String = ""
        Dim lItem As Integer = 0
        Dim arrRecent As New ArrayList

        ' When nMenuOld is 0 or -3 the popup is neither rebuilt nor shown.
        If nMenuOld = 0 Or nMenuOld = -3 Then Exit Sub

        ' Starts the "Passa a" scan at the first drop-down item. The same variable is reused as
        ' the index of every later loop.
        lConta = 0
        ' The font is assigned before any item is rebuilt, and it is replaced on every call while
        ' oApp.bBigChar is set. When the flag is off, the popup keeps whatever font it already
        ' has.
        If oApp.bBigChar Then mnuPop.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        ' lMenuPassaA and lMenuRecent must point at ToolStripMenuItem entries of mnuPop, or
        ' DirectCast throws.
        If DirectCast(mnuPop.Items(lMenuPassaA), ToolStripMenuItem).DropDownItems.Count > 0 Then
            ' A Do...Loop Until body runs before its test, so the loop is entered only under the
            ' Count > 0 check. On an empty submenu the first pass would read index 0 and fail.
            Do
                Dim lCount As Integer = DirectCast(mnuPop.Items(lMenuPassaA), ToolStripMenuItem).DropDownItems.Count
                ' Each "Passa a" item's Tag must hold at least three "|" fields, the third
                ' numeric, or the split and the ChildIsOpen call fail.
                strArray = DirectCast(mnuPop.Items(lMenuPassaA), ToolStripMenuItem).DropDownItems(lConta).Tag.ToString.Split("|"c)
                'SE LA FRM RISULTA CHIUSA
                If Not oMenu.oCld.ChildIsOpen(strArray(0), strArray(1), NTSCInt(strArray(2))) Then
                    DirectCast(mnuPop.Items(lMenuPassaA), ToolStripMenuItem).DropDownItems(lConta).Dispose()
                    ' Dispose takes the item out of DropDownItems and the next one moves into its
                    ' slot, so the index steps back to check that slot again.
                    lConta -= 1
                End If
                ' The exit test reads the live count, so the loop ends even when the last item is
                ' removed.
                lConta += 1
            Loop Until lConta = DirectCast(mnuPop.Items(lMenuPassaA), ToolStripMenuItem).DropDownItems.Count
        End If

        ' When the scan removed every entry, or none existed, the "Passa a" submenu is greyed out
        ' so it cannot be opened empty.
        If DirectCast(mnuPop.Items(lMenuPassaA), ToolStripMenuItem).DropDownItems.Count = 0 Then
            mnuPop.Items(lMenuPassaA).Enabled = False
        End If

        'REPORT RECENTI
        For lConta = 0 To DirectCast(mnuPop.Items(lMenuRecent), ToolStripMenuItem).DropDownItems.Count - 1
            ' Always disposes item 0 because the rest shift down; the For bound is read once, so
            ' it runs the original count of times.
            DirectCast(mnuPop.Items(lMenuRecent), ToolStripMenuItem).DropDownItems(0).Dispose()
        Next

        ' The old recent items are already gone at this point. When GetRecent returns False
        ' nothing is added, and the check further down disables the submenu.
        If oMenu.GetRecent(arrRecent, True) Then
            ' An empty arrRecent gives the range 0 To -1, so the body does not run.
            For lConta = 0 To arrRecent.Count - 1

                ' An entry holding 100 spaces then " |" is reordered so the part after the marker
                ' comes first; 102 is the marker's length. For example "A" + 100 spaces + " |B"
                ' becomes "B A".
                If arrRecent(lConta).ToString().IndexOf(Space(100) + " |") > -1 Then

                    sText = arrRecent(lConta).ToString.Substring(arrRecent(lConta).ToString().IndexOf(Space(100) + " |") + 102).Trim + " " _
                        + arrRecent(lConta).ToString.Substring(0, arrRecent(lConta).ToString().IndexOf(Space(100)) + 1).Trim
                Else
                    sText = arrRecent(lConta).ToString
                End If

                ' DropDownItems.Add returns the index of the new item. Every old item was disposed
                ' above, so for the entry at lConta the index is also lConta.
                lItem = DirectCast(mnuPop.Items(lMenuRecent), ToolStripMenuItem).DropDownItems.Add(New ToolStripMenuItem())
                ' The first space splits the item key (Name) from its caption (Text); "B A" gives
                ' Name "B" and Text "A". Without a space both get the whole text.
                lPos = sText.IndexOf(" ")
                ' Name keeps the text before the space untrimmed while Text is trimmed. An sText
                ' starting with a space gives lPos 0, so " X" yields Name "" and Text "X".
                If lPos > -1 Then
                    DirectCast(mnuPop.Items(lMenuRecent), ToolStripMenuItem).DropDownItems(lItem).Text = sText.Substring(lPos + 1).Trim
                    DirectCast(mnuPop.Items(lMenuRecent), ToolStripMenuItem).DropDownItems(lItem).Name = sText.Substring(0, lPos)
                Else
                    DirectCast(mnuPop.Items(lMenuRecent), ToolStripMenuItem).DropDownItems(lItem).Text = sText.Trim
                    DirectCast(mnuPop.Items(lMenuRecent), ToolStripMenuItem).DropDownItems(lItem).Name = sText.Trim
                End If
                ' Recent items react on MouseDown through mnuClick.
                AddHandler DirectCast(mnuPop.Items(lMenuRecent), ToolStripMenuItem).DropDownItems(lItem).MouseDown, AddressOf mnuClick

            Next
        End If

        ' The enabled state is worked out again on every call from the rebuilt count, so it
        ' follows the current contents of the recent list.
        If DirectCast(mnuPop.Items(lMenuRecent), ToolStripMenuItem).DropDownItems.Count = 0 Then
            mnuPop.Items(lMenuRecent).Enabled = False
        Else
            ' Re-enabled here because an earlier call may have disabled it.
            mnuPop.Items(lMenuRecent).Enabled = True
        End If

        ' A call with no sender opens the popup at the mouse; otherwise it opens at the top-left
        ' corner of the control.
        If sender Is Nothing Then
            ' Cursor.Position is in screen coordinates, which is what the Show(x, y) overload
            ' takes, so the popup opens at the pointer.
            mnuPop.Show(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y)
        Else
            ' Here the point is relative to the control. A sender that is not a Control makes
            ' DirectCast throw before the popup opens.
            mnuPop.Show(DirectCast(sender, Control), 0, 0)

            Try
                strLastMenuChild = ""
                If Not strLastMenuChild.Trim = "" Then
                    Dim arrTemp() As String = strLastMenuChild.Split("-"c)
                    bFlg = False
                    For lConta = 0 To mnuPop.Items.Count - 1
                        If mnuPop.Items(lConta).Tag.ToString = arrTemp(0) Then
                            mnuPop.Items(lConta).Select()
                            If arrTemp.Length > 1 Then NTSSendKeys.Send(0, "{RIGHT}")
                            MenuChild = mnuPop.Items(lConta)
                            bFlg = True
                            Exit For
                        End If
                    Next
                    If bFlg And arrTemp.Length > 1 Then
                        bFlg = False
                        For lConta = 0 To DirectCast(MenuChild, ToolStripMenuItem).DropDownItems.Count - 1
                            If DirectCast(MenuChild, ToolStripMenuItem).DropDownItems(lConta).Tag.ToString = arrTemp(0) + "-" + arrTemp(1) Then
                                MenuChild = DirectCast(MenuChild, ToolStripMenuItem).DropDownItems(lConta)
                                If arrTemp.Length > 2 Then NTSSendKeys.Send(0, "{RIGHT}")
                                bFlg = True
                                Exit For
                            Else
                                NTSSendKeys.Send(0, "{DOWN}")
                            End If
                        Next
                    End If

                    If bFlg And arrTemp.Length > 2 Then
                        bFlg = False
                        For lConta = 0 To DirectCast(MenuChild, ToolStripMenuItem).DropDownItems.Count - 1
                            If DirectCast(MenuChild, ToolStripMenuItem).DropDownItems(lConta).Tag.ToString = strLastMenuChild Then
                                MenuChild = DirectCast(MenuChild, ToolStripMenuItem).DropDownItems(lConta)
                                bFlg = True
                                Exit For
                            Else
                                NTSSendKeys.Send(0, "{DOWN}")
                            End If
                        Next
                    End If
                    If Not bFlg Then strLastMenuChild = ""
                End If
            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' With bMirto set, just moving the pointer onto cmdMenu rebuilds and opens the popup, as a
    ''' click would. With bMirto False the event does nothing.
    ''' </summary>
    Public Overridable Sub cmdMenu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMenu.MouseEnter

        If bMirto Then
            ' Passes the same sender so the popup anchors to the hovered control.
            cmdMenu_Click(sender, e)
        End If

    End Sub

End Class
