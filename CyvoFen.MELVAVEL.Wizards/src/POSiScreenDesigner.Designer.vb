Partial Class POSiScreenDesigner
    Inherits System.Windows.Forms.TableLayoutPanel

End Class
