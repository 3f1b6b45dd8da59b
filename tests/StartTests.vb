Imports System.ComponentModel
Imports System.Reflection

Public Class StartTests
    <Fact>
    Public Sub StartFillsSelectorsAndSetsTooltips()
        WithForm(Sub(form)
                     Assert.Equal("DalriTro", form.Text)
                     ' Item counts run in the order ComboBox1 to ComboBox5.
                     Assert.Equal({13, 3, 5, 5, 2}, {form.ComboBox1, form.ComboBox2, form.ComboBox3, form.ComboBox4, form.ComboBox5}.Select(Function(box) box.Items.Count))
                     Assert.Contains("Stripline", form.ComboBox5.Items.Cast(Of String)())
                     ' Load's tooltip hooks the pointer entering each control it describes.
                     Dim events = CType(GetType(Component).GetProperty("Events", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form.Button3), EventHandlerList)
                     Dim enter = events(GetType(Control).GetField("MouseEnterEvent", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing))
                     Dim tip = enter.GetInvocationList().Select(Function(handler) handler.Target).OfType(Of ToolTip)().Single()
                     Assert.Equal("Closes the program", tip.GetToolTip(form.Button3))
                     Assert.Equal("Click mouse to Input Frequency in GHz", tip.GetToolTip(form.TextBox9))
                 End Sub)
    End Sub
End Class
