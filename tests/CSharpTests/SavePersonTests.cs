/*
 * Tests a person form that writes the entered name, age, gender and weight to the XML file picked
 * in its save dialog. Filled sets every field to a fixed value except the age, which each test
 * passes in.
 */
using System;
using System.IO;
using System.Windows.Forms;
using System.Xml.Linq;
using Xunit;

public class SavePersonTests
{
    static XMLSerialization_VB.Form1 Filled(string age)
    {
        var form = new XMLSerialization_VB.Form1();
        Ui.Get<TextBox>(form, "txtName").Text = "Ann";
        Ui.Get<TextBox>(form, "txtAge").Text = age;
        Ui.Get<ComboBox>(form, "cmbGender").SelectedItem = "Female";
        Ui.Get<TextBox>(form, "txtWeight").Text = "61";
        return form;
    }

    [Fact]
    public void SavesThePersonWithWeightOnTheRoot()
    {
        string path = Ui.File("saved-person.xml");
        using (var form = Filled("34"))
        {
            // One message box naming the path reports success.
            var messages = Ui.Click(form, "btnSave", "saveXMLFile", path);
            Assert.Equal(new[] { "Information Saved\nThe data you have entered has been saved to " + path }, messages);
        }
        var person = XDocument.Load(path).Root;
        Assert.Equal("person", person.Name.LocalName);
        // Weight is saved as an attribute on the root; the other fields become child elements,
        // with the gender under "sex".
        Assert.Equal("61", (string)person.Attribute("weight"));
        Assert.Equal("Ann", (string)person.Element("name"));
        Assert.Equal("34", (string)person.Element("age"));
        Assert.Equal("Female", (string)person.Element("sex"));
    }

    [Fact]
    public void BlankAgeThrowsAndWritesNoFile()
    {
        string path = Ui.File("blank-age.xml");
        using (var form = Filled(""))
            Assert.Throws<InvalidCastException>(() => Ui.Click(form, "btnSave", "saveXMLFile", path));
        // Ui.File deleted any earlier copy, so this proves the save wrote nothing.
        Assert.False(File.Exists(path));
    }
}
