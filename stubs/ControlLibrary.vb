' Stand-in for the maker's control library (GarrolioTextBoxEx, GarrolioCombBoxEx,
' GarrolioDateTimePicker, WakoTextBoxEx), which can't be had: the standard controls with the
' members that the form designers set. OnBackColor is the back colour while the control has the
' focus, OutBackColor the back colour otherwise.
Namespace GarrolioTextBoxEx
    Public Class GarrolioTextBoxEx
        Inherits TextBox

        Public Property OnBackColor As Color
        Public Property OutBackColor As Color

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            BackColor = OnBackColor
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            BackColor = OutBackColor
            MyBase.OnLeave(e)
        End Sub
    End Class
End Namespace

Namespace WakoTextBoxEx
    ' The same text box under the library's other name.
    Public Class WakoTextBoxEx
        Inherits GarrolioTextBoxEx.GarrolioTextBoxEx
    End Class
End Namespace

Namespace GarrolioCombBoxEx
    Public Class GarrolioComboBoxEx
        Inherits ComboBox

        Public Property OnBackColor As Color
        Public Property OutBackColor As Color

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            BackColor = OnBackColor
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            BackColor = OutBackColor
            MyBase.OnLeave(e)
        End Sub
    End Class
End Namespace

Namespace GarrolioDateTimePicker
    Public Class GarrolioDateTimePicker
        Inherits DateTimePicker
    End Class
End Namespace
