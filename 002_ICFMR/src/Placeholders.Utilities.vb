' Placeholders so that the program compiles; the utilities' work (issue 11) replaces this file.
Public Class ICFMR_ImpotGLPage
    Inherits System.Windows.Forms.Form
End Class
Public Class ICFMR_BringForward
    Inherits System.Windows.Forms.Form
End Class
Public Class ICFMR_EmptyEntries
    Inherits System.Windows.Forms.Form
End Class
