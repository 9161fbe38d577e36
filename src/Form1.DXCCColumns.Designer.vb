Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	Friend WithEvents Column25 As DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
End Class
