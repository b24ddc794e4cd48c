<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrder
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mBtnHinzufuegen = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.mBtnSchliessen = New System.Windows.Forms.Button()
        Me.mBtnSenden = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.mBtnBearbeiten = New System.Windows.Forms.Button()
        Me.mBtnEntfernen = New System.Windows.Forms.Button()
        Me.mBtnSave = New System.Windows.Forms.Button()
        Me.mBtnOeffnen = New System.Windows.Forms.Button()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.mDgvBudget = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.mBtnOrder = New System.Windows.Forms.Button()
        Me.mWebBrowserInvoice = New System.Windows.Forms.WebBrowser()
        Me.mGroupBoxInvoiceInfo = New System.Windows.Forms.GroupBox()
        Me.mLblInvoiceInfo = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.mDgvBudget, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.mGroupBoxInvoiceInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'mBtnHinzufuegen
        '
        Me.mBtnHinzufuegen.Dock = System.Windows.Forms.DockStyle.Top
        Me.mBtnHinzufuegen.Location = New System.Drawing.Point(3, 38)
        Me.mBtnHinzufuegen.Name = "mBtnHinzufuegen"
        Me.mBtnHinzufuegen.Size = New System.Drawing.Size(178, 29)
        Me.mBtnHinzufuegen.TabIndex = 0
        Me.mBtnHinzufuegen.Text = "Hinzufügen_"
        Me.mBtnHinzufuegen.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(759, 580)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.mBtnSchliessen, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.mBtnSenden, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(471, 534)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(275, 33)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'mBtnSchliessen
        '
        Me.mBtnSchliessen.Dock = System.Windows.Forms.DockStyle.Right
        Me.mBtnSchliessen.Location = New System.Drawing.Point(143, 3)
        Me.mBtnSchliessen.Name = "mBtnSchliessen"
        Me.mBtnSchliessen.Size = New System.Drawing.Size(129, 29)
        Me.mBtnSchliessen.TabIndex = 0
        Me.mBtnSchliessen.Text = "Schliessen_"
        Me.mBtnSchliessen.UseVisualStyleBackColor = True
        '
        'mBtnSenden
        '
        Me.mBtnSenden.Dock = System.Windows.Forms.DockStyle.Right
        Me.mBtnSenden.Location = New System.Drawing.Point(24, 3)
        Me.mBtnSenden.Name = "mBtnSenden"
        Me.mBtnSenden.Size = New System.Drawing.Size(110, 29)
        Me.mBtnSenden.TabIndex = 1
        Me.mBtnSenden.Text = "Senden_"
        Me.mBtnSenden.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 11.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 190.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel5, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.mWebBrowserInvoice, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.mGroupBoxInvoiceInfo, 3, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(13, 13)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 241.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(733, 515)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.mBtnHinzufuegen, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.mBtnBearbeiten, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.mBtnEntfernen, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.mBtnSave, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.mBtnOeffnen, 0, 4)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(546, 23)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 6
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(184, 216)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'mBtnBearbeiten
        '
        Me.mBtnBearbeiten.Dock = System.Windows.Forms.DockStyle.Top
        Me.mBtnBearbeiten.Location = New System.Drawing.Point(3, 73)
        Me.mBtnBearbeiten.Name = "mBtnBearbeiten"
        Me.mBtnBearbeiten.Size = New System.Drawing.Size(178, 29)
        Me.mBtnBearbeiten.TabIndex = 1
        Me.mBtnBearbeiten.Text = "Ändern_"
        Me.mBtnBearbeiten.UseVisualStyleBackColor = True
        '
        'mBtnEntfernen
        '
        Me.mBtnEntfernen.Dock = System.Windows.Forms.DockStyle.Top
        Me.mBtnEntfernen.Location = New System.Drawing.Point(3, 108)
        Me.mBtnEntfernen.Name = "mBtnEntfernen"
        Me.mBtnEntfernen.Size = New System.Drawing.Size(178, 29)
        Me.mBtnEntfernen.TabIndex = 2
        Me.mBtnEntfernen.Text = "Entfernen_"
        Me.mBtnEntfernen.UseVisualStyleBackColor = True
        '
        'mBtnSave
        '
        Me.mBtnSave.Dock = System.Windows.Forms.DockStyle.Top
        Me.mBtnSave.Location = New System.Drawing.Point(3, 178)
        Me.mBtnSave.Name = "mBtnSave"
        Me.mBtnSave.Size = New System.Drawing.Size(178, 29)
        Me.mBtnSave.TabIndex = 3
        Me.mBtnSave.Text = "Speichern_"
        Me.mBtnSave.UseVisualStyleBackColor = True
        '
        'mBtnOeffnen
        '
        Me.mBtnOeffnen.Dock = System.Windows.Forms.DockStyle.Top
        Me.mBtnOeffnen.Location = New System.Drawing.Point(3, 143)
        Me.mBtnOeffnen.Name = "mBtnOeffnen"
        Me.mBtnOeffnen.Size = New System.Drawing.Size(178, 29)
        Me.mBtnOeffnen.TabIndex = 4
        Me.mBtnOeffnen.Text = "Öffnen_"
        Me.mBtnOeffnen.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel3.SetColumnSpan(Me.TableLayoutPanel5, 2)
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.mDgvBudget, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 0, 2)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 23)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(526, 235)
        Me.TableLayoutPanel5.TabIndex = 4
        '
        'mDgvBudget
        '
        Me.mDgvBudget.AllowUserToAddRows = False
        Me.mDgvBudget.AllowUserToDeleteRows = False
        Me.mDgvBudget.AllowUserToResizeColumns = False
        Me.mDgvBudget.AllowUserToResizeRows = False
        Me.mDgvBudget.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel5.SetColumnSpan(Me.mDgvBudget, 2)
        Me.mDgvBudget.Dock = System.Windows.Forms.DockStyle.Top
        Me.mDgvBudget.Location = New System.Drawing.Point(3, 3)
        Me.mDgvBudget.MultiSelect = False
        Me.mDgvBudget.Name = "mDgvBudget"
        Me.mDgvBudget.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.mDgvBudget.Size = New System.Drawing.Size(520, 170)
        Me.mDgvBudget.TabIndex = 4
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.mBtnOrder, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 199)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(520, 33)
        Me.TableLayoutPanel6.TabIndex = 5
        '
        'mBtnOrder
        '
        Me.mBtnOrder.Dock = System.Windows.Forms.DockStyle.Right
        Me.mBtnOrder.Location = New System.Drawing.Point(376, 3)
        Me.mBtnOrder.Name = "mBtnOrder"
        Me.mBtnOrder.Size = New System.Drawing.Size(141, 27)
        Me.mBtnOrder.TabIndex = 0
        Me.mBtnOrder.Text = "Bestellen_"
        Me.mBtnOrder.UseVisualStyleBackColor = True
        '
        'mWebBrowserInvoice
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.mWebBrowserInvoice, 2)
        Me.mWebBrowserInvoice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mWebBrowserInvoice.IsWebBrowserContextMenuEnabled = False
        Me.mWebBrowserInvoice.Location = New System.Drawing.Point(3, 264)
        Me.mWebBrowserInvoice.MinimumSize = New System.Drawing.Size(20, 20)
        Me.mWebBrowserInvoice.Name = "mWebBrowserInvoice"
        Me.mWebBrowserInvoice.Size = New System.Drawing.Size(526, 248)
        Me.mWebBrowserInvoice.TabIndex = 5
        Me.mWebBrowserInvoice.WebBrowserShortcutsEnabled = False
        '
        'mGroupBoxInvoiceInfo
        '
        Me.mGroupBoxInvoiceInfo.Controls.Add(Me.mLblInvoiceInfo)
        Me.mGroupBoxInvoiceInfo.Location = New System.Drawing.Point(546, 264)
        Me.mGroupBoxInvoiceInfo.Name = "mGroupBoxInvoiceInfo"
        Me.mGroupBoxInvoiceInfo.Size = New System.Drawing.Size(184, 189)
        Me.mGroupBoxInvoiceInfo.TabIndex = 6
        Me.mGroupBoxInvoiceInfo.TabStop = False
        Me.mGroupBoxInvoiceInfo.Text = "mGroupBoxInvoiceInfo_"
        '
        'mLblInvoiceInfo
        '
        Me.mLblInvoiceInfo.Location = New System.Drawing.Point(6, 25)
        Me.mLblInvoiceInfo.MaximumSize = New System.Drawing.Size(320, 150)
        Me.mLblInvoiceInfo.Name = "mLblInvoiceInfo"
        Me.mLblInvoiceInfo.Size = New System.Drawing.Size(172, 145)
        Me.mLblInvoiceInfo.TabIndex = 0
        Me.mLblInvoiceInfo.Text = "mLblCreateInvoiceInfo"
        Me.mLblInvoiceInfo.UseCompatibleTextRendering = True
        '
        'frmOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(759, 580)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "frmOrder"
        Me.Text = "frmOrder"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.mDgvBudget, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.mGroupBoxInvoiceInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mBtnHinzufuegen As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mBtnSchliessen As System.Windows.Forms.Button
    Friend WithEvents mBtnSenden As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mBtnBearbeiten As System.Windows.Forms.Button
    Friend WithEvents mBtnEntfernen As System.Windows.Forms.Button
    Friend WithEvents mBtnSave As System.Windows.Forms.Button
    Friend WithEvents mBtnOeffnen As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mDgvBudget As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mBtnOrder As System.Windows.Forms.Button
    Friend WithEvents mWebBrowserInvoice As System.Windows.Forms.WebBrowser
    Friend WithEvents mGroupBoxInvoiceInfo As System.Windows.Forms.GroupBox
    Friend WithEvents mLblInvoiceInfo As System.Windows.Forms.Label
End Class
