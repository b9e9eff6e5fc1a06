Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Partial Public Class FRMMENU
    Inherits SytaVan.FRM__CHIL

    Private Sub InitializeComponentPart6()

        '
        'tlbUserCambiaImg
        '
        Me.tlbUserCambiaImg.Id = 2
        Me.tlbUserCambiaImg.Name = "tlbUserCambiaImg"
        Me.tlbUserCambiaImg.Visible = True
        '
        'tlbPermessi
        '
        Me.tlbPermessi.Caption = "Permessi\Notifiche"
        Me.tlbPermessi.GlyphPath = ""
        Me.tlbPermessi.Id = 14
        Me.tlbPermessi.Name = "tlbPermessi"
        Me.tlbPermessi.Visible = True
        '
        'tlbAmmi
        '
        Me.tlbAmmi.Caption = "Utente Ammi"
        Me.tlbAmmi.GlyphPath = ""
        Me.tlbAmmi.Id = 15
        Me.tlbAmmi.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbAmmiSelezImg)})
        Me.tlbAmmi.Name = "tlbAmmi"
        Me.tlbAmmi.Visible = True
        '
        'tlbAmmiSelezImg
        '
        Me.tlbAmmiSelezImg.Caption = "Seleziona immagine"
        Me.tlbAmmiSelezImg.GlyphPath = ""
        Me.tlbAmmiSelezImg.Id = 16
        Me.tlbAmmiSelezImg.Name = "tlbAmmiSelezImg"
        Me.tlbAmmiSelezImg.Visible = True
        '
        'NtsGridColumn6
        '
        Me.NtsGridColumn6.AppearanceCell.Options.UseBackColor = True
        Me.NtsGridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.NtsGridColumn6.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.NtsGridColumn6.Caption = "Testo commento"
        Me.NtsGridColumn6.Enabled = True
        Me.NtsGridColumn6.FieldName = "spc_testo"
        Me.NtsGridColumn6.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.NtsGridColumn6.Name = "NtsGridColumn6"
        Me.NtsGridColumn6.NTSRepositoryComboBox = Nothing
        Me.NtsGridColumn6.NTSRepositoryItemCheck = Nothing
        Me.NtsGridColumn6.NTSRepositoryItemMemo = Nothing
        Me.NtsGridColumn6.NTSRepositoryItemText = Nothing
        Me.NtsGridColumn6.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.NtsGridColumn6.OptionsFilter.AllowFilter = False
        Me.NtsGridColumn6.Visible = True
        Me.NtsGridColumn6.VisibleIndex = 4
        '
        'FRMMENU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(800, 580)
        Me.Controls.Add(Me.pnAll)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MinimumSize = New System.Drawing.Size(790, 570)
        Me.Name = "FRMMENU"
        Me.Text = "BUSINESS SOCIAL"
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnMenuBusiness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMenuBusiness.ResumeLayout(False)
        CType(Me.pnMenuAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMenuAll.ResumeLayout(False)
        CType(Me.pnMenuDesktopBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMenuDesktopBottom.ResumeLayout(False)
        CType(Me.pnMenuTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMenuTop.ResumeLayout(False)
        CType(Me.pnMenuBarraSep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMenuBarraSep.ResumeLayout(False)
        CType(Me.pnMenuRecenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMenuRecenti.ResumeLayout(False)
        CType(Me.pnMenuTopRecenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMenuTopRecenti.ResumeLayout(False)
        CType(Me.pnMenuAttivi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMenuAttivi.ResumeLayout(False)
        CType(Me.pnMenuTopPassaA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMenuTopPassaA.ResumeLayout(False)
        CType(Me.pnMenuRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMenuRight.ResumeLayout(False)
        CType(Me.pbBusinessVersion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnMenuLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMenuLeft.ResumeLayout(False)
        CType(Me.pnLeftFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnLeftFill.ResumeLayout(False)
        CType(Me.pnRicercaStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRicercaStart.ResumeLayout(False)
        CType(Me.NtsPictureBox2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edCerca.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnLeftButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnLeftButton.ResumeLayout(False)
        CType(Me.pbBarra.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnLeftBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnLeftBottom.ResumeLayout(False)
        CType(Me.pnMe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMe.ResumeLayout(False)
        Me.pnMe.PerformLayout()
        CType(Me.imgUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAll.ResumeLayout(False)
        CType(Me.pnCenter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCenter.ResumeLayout(False)
        CType(Me.pnAmministra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAmministra.ResumeLayout(False)
        CType(Me.pnAmmiFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAmmiFill.ResumeLayout(False)
        CType(Me.imgOpSuImage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grRelaz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvRelaz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edOpDescont.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edOpDescont2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edOpPasswd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edOpSumail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnAmmiLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAmmiLeft.ResumeLayout(False)
        CType(Me.grUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnAmmiTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAmmiTop.ResumeLayout(False)
        CType(Me.pnAmmiBotton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAmmiBotton.ResumeLayout(False)
        CType(Me.pnMessaggio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMessaggio.ResumeLayout(False)
        CType(Me.pnMessaggiFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMessaggiFill.ResumeLayout(False)
        CType(Me.pnMessaggiBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMessaggiBottom.ResumeLayout(False)
        CType(Me.pnMessaggiTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMessaggiTop.ResumeLayout(False)
        CType(Me.pnNotizie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnNotizie.ResumeLayout(False)
        CType(Me.pnNotizieFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnNotizieFill.ResumeLayout(False)
        CType(Me.pnNotizieScroll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnNotizieScroll.ResumeLayout(False)
        CType(Me.pnNuovoMessaggio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnTopNotizie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTopNotizie.ResumeLayout(False)
        CType(Me.pnRelazioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRelazioni.ResumeLayout(False)
        CType(Me.pnRelazioniFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRelazioniFill.ResumeLayout(False)
        CType(Me.pnRelazioniUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRelazioniUser.ResumeLayout(False)
        CType(Me.pnRelazioniBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRelazioniBottom.ResumeLayout(False)
        CType(Me.pnRelazioniTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRelazioniTop.ResumeLayout(False)
        CType(Me.edCercaUtenti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnRelazioniTipo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRelazioniTipo.ResumeLayout(False)
        CType(Me.pnRelazioniListe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRelazioniListe.ResumeLayout(False)
        CType(Me.pnBusMenuBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnBusMenuBase.ResumeLayout(False)
        CType(Me.pnBusMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnBusMenu.ResumeLayout(False)
        CType(Me.pnBusMenuTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnBusMenuTop.ResumeLayout(False)
        CType(Me.cbRecentPrg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edEseguiProg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnAgenda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAgenda.ResumeLayout(False)
        CType(Me.pnRicerca, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRicerca.ResumeLayout(False)
        CType(Me.fmRicercaProgrammi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmRicercaClienti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmRicercaArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnRicercaNoRes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRicercaNoRes.ResumeLayout(False)
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTop.ResumeLayout(False)
        Me.pnTop.PerformLayout()
        CType(Me.imgFriendly.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBarra2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBarra1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
