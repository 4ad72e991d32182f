''' <summary>
''' 页面上的数值框。Mono 的 NumericUpDown 在程序给的值未改变文字时，把用户随后的第一次键入当作程序的改动，
''' 框里显示新值而 Value 仍是旧值；这里有焦点时的文字改动都算用户编辑，读 Value 时按文字取值。
''' </summary>
Friend Class NumberBox
    Inherits NumericUpDown

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        If ContainsFocus Then UserEdit = True
        MyBase.OnTextChanged(e)
    End Sub
End Class
