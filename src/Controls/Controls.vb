Namespace Controls
''' <summary>
''' Each class here copies Font and ForeColor from My.Settings once, in its constructor, so existing
''' controls keep the values they got and later assignments override them.
''' </summary>
Public Class Button
    Inherits System.Windows.Forms.Button
    Sub New()
        MyBase.Font = My.Settings.Font
        MyBase.ForeColor = My.Settings.ForeColor
    End Sub
End Class
''' <summary>
''' The same two assignments repeat in all five classes; a new shared setting must go into each
''' constructor.
''' </summary>
Public Class Label
    Inherits System.Windows.Forms.Label
    Sub New()
        MyBase.Font = My.Settings.Font
        MyBase.ForeColor = My.Settings.ForeColor
    End Sub
End Class
Public Class LinkLabel
    Inherits System.Windows.Forms.LinkLabel
    Sub New()
        MyBase.Font = My.Settings.Font
        MyBase.ForeColor = My.Settings.ForeColor
    End Sub
End Class
Public Class RadioButton
    Inherits System.Windows.Forms.RadioButton
    Sub New()
        MyBase.Font = My.Settings.Font
        MyBase.ForeColor = My.Settings.ForeColor
    End Sub
End Class
Public Class TextBox
    Inherits System.Windows.Forms.TextBox
    Sub New()
        MyBase.Font = My.Settings.Font
        MyBase.ForeColor = My.Settings.ForeColor
    End Sub
End Class
End Namespace
