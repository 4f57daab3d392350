''' <summary>
''' Shows the project's default SetF form and compares its caption, both list boxes, four text boxes
''' and two check boxes with fixed designer values, closing it in Finally even when an assertion
''' fails.
''' </summary>
Public Class SetFTests
    <Fact>
    Public Sub SettingsWindowShowsTheDesignerValues()
        Dim form = Global.DXFDWG.My.MyProject.Forms.SetF
        form.Show()
        Try
            Assert.Equal("AutoCAD設定", form.Text)
            Assert.Equal(New Object() {"OPEN", "#file", "ZOOM", "E", "SAVEAS", "#ver", "#savefile", "CLOSE"}, form.ListBox1.Items.Cast(Of Object)())
            Assert.Equal(New Object() {"OPEN", "#file", "DXFOUT", "#savefile", "V", "#ver", "#enter", "CLOSE"}, form.ListBox2.Items.Cast(Of Object)())
            Assert.Equal({"1", "1", "1", "0"}, {form.TextBox1.Text, form.TextBox2.Text, form.TextBox3.Text, form.TextBox4.Text})
            Assert.False(form.CheckBox1.Checked)
            Assert.False(form.CheckBox2.Checked)
        Finally
            form.Close()
        End Try
    End Sub
End Class
