Partial Class SortableListView
    Inherits System.Windows.Forms.ListView

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'SortableListView
        '
        Me.ResumeLayout(False)

    End Sub

End Class
