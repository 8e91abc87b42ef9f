Partial Public Class Scroller
	Inherits System.Windows.Forms.Form

End Class
