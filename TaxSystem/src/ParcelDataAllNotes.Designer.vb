<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ParcelDataAllNotes
    Inherits Valvolio.Forms.PForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvNotes = New System.Windows.Forms.DataGridView()
        Me.noteId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.noteDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.noteText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.addNote = New System.Windows.Forms.Button()
        Me.editNote = New System.Windows.Forms.Button()
        Me.deleteNote = New System.Windows.Forms.Button()
        Me.cancel = New System.Windows.Forms.Button()
        CType(Me.dgvNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvNotes
        '
        Me.dgvNotes.AllowUserToAddRows = False
        Me.dgvNotes.AllowUserToDeleteRows = False
        Me.dgvNotes.AllowUserToResizeRows = False
        Me.dgvNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvNotes.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvNotes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvNotes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.noteId, Me.noteDate, Me.noteText})
        Me.dgvNotes.Location = New System.Drawing.Point(17, 16)
        Me.dgvNotes.MultiSelect = False
        Me.dgvNotes.Name = "dgvNotes"
        Me.dgvNotes.ReadOnly = True
        Me.dgvNotes.RowHeadersVisible = False
        Me.dgvNotes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNotes.Size = New System.Drawing.Size(536, 232)
        Me.dgvNotes.TabIndex = 0
        '
        'noteId
        '
        Me.noteId.DataPropertyName = "Id"
        Me.noteId.HeaderText = "Id"
        Me.noteId.Name = "noteId"
        Me.noteId.ReadOnly = True
        Me.noteId.Visible = False
        '
        'noteDate
        '
        Me.noteDate.DataPropertyName = "DateCreated"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.Format = "d"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.noteDate.DefaultCellStyle = DataGridViewCellStyle1
        Me.noteDate.HeaderText = "Date"
        Me.noteDate.Name = "noteDate"
        Me.noteDate.ReadOnly = True
        Me.noteDate.Width = 90
        '
        'noteText
        '
        Me.noteText.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.noteText.DataPropertyName = "Notes"
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.noteText.DefaultCellStyle = DataGridViewCellStyle2
        Me.noteText.HeaderText = "Note"
        Me.noteText.Name = "noteText"
        Me.noteText.ReadOnly = True
        '
        'addNote
        '
        Me.addNote.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.addNote.Location = New System.Drawing.Point(17, 264)
        Me.addNote.Name = "addNote"
        Me.addNote.Size = New System.Drawing.Size(100, 36)
        Me.addNote.TabIndex = 1
        Me.addNote.Text = "Add"
        Me.addNote.UseVisualStyleBackColor = True
        '
        'editNote
        '
        Me.editNote.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.editNote.Location = New System.Drawing.Point(129, 264)
        Me.editNote.Name = "editNote"
        Me.editNote.Size = New System.Drawing.Size(100, 36)
        Me.editNote.TabIndex = 2
        Me.editNote.Text = "Edit"
        Me.editNote.UseVisualStyleBackColor = True
        '
        'deleteNote
        '
        Me.deleteNote.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.deleteNote.Location = New System.Drawing.Point(241, 264)
        Me.deleteNote.Name = "deleteNote"
        Me.deleteNote.Size = New System.Drawing.Size(100, 36)
        Me.deleteNote.TabIndex = 3
        Me.deleteNote.Text = "Delete"
        Me.deleteNote.UseVisualStyleBackColor = True
        '
        'cancel
        '
        Me.cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(453, 264)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 4
        Me.cancel.Text = "Close"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ParcelDataAllNotes
        '
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(570, 316)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.deleteNote)
        Me.Controls.Add(Me.editNote)
        Me.Controls.Add(Me.addNote)
        Me.Controls.Add(Me.dgvNotes)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "ParcelDataAllNotes"
        Me.Text = "Parcel Notes: "
        CType(Me.dgvNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvNotes As DataGridView
    Friend WithEvents noteId As DataGridViewTextBoxColumn
    Friend WithEvents noteDate As DataGridViewTextBoxColumn
    Friend WithEvents noteText As DataGridViewTextBoxColumn
    Friend WithEvents addNote As Button
    Friend WithEvents editNote As Button
    Friend WithEvents deleteNote As Button
    Friend WithEvents cancel As Button
End Class
