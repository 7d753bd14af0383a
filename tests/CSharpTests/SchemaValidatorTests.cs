/*
 * Tests a form that loads an XSD through one dialog and then validates chosen XML files against
 * it, showing each result in a message box. A good schema enables Validate and disables choosing
 * another; a bad one leaves both buttons as they were. Loaded writes the sample schema, loads it
 * and returns its path through out.
 */
using System;
using System.Windows.Forms;
using Xunit;

public class SchemaValidatorTests
{
    /// <summary>
    /// A people root holding one or more person elements, each with a name followed by a
    /// positive-integer age.
    /// </summary>
    const string Schema = @"<xs:schema xmlns:xs='http://www.w3.org/2001/XMLSchema'>
  <xs:element name='people'><xs:complexType><xs:sequence>
    <xs:element name='person' maxOccurs='unbounded'><xs:complexType><xs:sequence>
      <xs:element name='name' type='xs:string'/>
      <xs:element name='age' type='xs:positiveInteger'/>
    </xs:sequence></xs:complexType></xs:element>
  </xs:sequence></xs:complexType></xs:element>
</xs:schema>";

    static SchemaValidator.Form1 Loaded(out string schema)
    {
        var form = new SchemaValidator.Form1();
        schema = Ui.File("people.xsd", Schema);
        Ui.Click(form, "btnChooseSchema", "openXSDFile", schema);
        return form;
    }

    [Fact]
    public void SelectingASchemaEnablesValidate()
    {
        string schema;
        using (var form = Loaded(out schema))
        {
            Assert.Equal("Loaded schema: " + schema, Ui.Get<Label>(form, "lblSchemaFilePath").Text);
            Assert.True(Ui.Get<Button>(form, "btnValidate").Enabled);
            Assert.False(Ui.Get<Button>(form, "btnChooseSchema").Enabled);
        }
    }

    [Fact]
    public void ASchemaWithAnErrorIsReportedAndChangesNothing()
    {
        // The size attribute is not allowed on xs:element, so the schema fails to compile.
        string bad = Ui.File("bad.xsd", "<xs:schema xmlns:xs='http://www.w3.org/2001/XMLSchema'><xs:element name='a' size='1'/></xs:schema>");
        using (var form = new SchemaValidator.Form1())
        {
            Assert.Equal(new[] { "Invalid XSD File\nThe XSD file is not valid..." },
                Ui.Click(form, "btnChooseSchema", "openXSDFile", bad));
            Assert.False(Ui.Get<Button>(form, "btnValidate").Enabled);
            Assert.True(Ui.Get<Button>(form, "btnChooseSchema").Enabled);
        }
    }

    [Fact]
    public void ReportsEachDocumentsOwnErrors()
    {
        // The invalid file has two faults: a non-positive age and an extra child. The broken file
        // is not well-formed. The valid file has two correct people.
        string invalid = Ui.File("invalid.xml", "<people><person><name>Ann</name><age>-3</age><extra/></person></people>");
        string broken = Ui.File("broken.xml", "<people><person></people>");
        string valid = Ui.File("valid.xml", "<people><person><name>Ann</name><age>34</age></person><person><name>Bo</name><age>7</age></person></people>");
        string schema;
        using (var form = Loaded(out schema))
        {
            // Assert.Single checks that each validation shows exactly one message box.
            string report = Assert.Single(Ui.Click(form, "btnValidate", "openXMLFile", invalid));
            Assert.StartsWith("XML Document is Schema-Invalid\nThe XML file " + invalid + " is NOT schema-valid.", report);
            Assert.Contains("* The 'age' element has an invalid value according to its data type.", report);
            Assert.Contains("* The element 'person' has invalid child element 'extra'.", report);
            // Each error is a '*' bullet, and Split yields one more piece than there are bullets:
            // two errors give three pieces.
            Assert.Equal(2, report.Split('*').Length - 1);

            report = Assert.Single(Ui.Click(form, "btnValidate", "openXMLFile", broken));
            Assert.Contains(" is NOT schema-valid.", report);
            // A well-formedness failure is reported as a bullet in the same schema-invalid report,
            // with the parser's line and position.
            Assert.Contains("* The 'person' start tag on line 1 position 10 does not match the end tag of 'people'.", report);

            // This runs after two failing files, so a valid verdict shows that earlier errors are
            // not carried over.
            Assert.Equal(new[] { "Schema-Valid XML Document\nThe XML file " + valid + " is schema-valid!" },
                Ui.Click(form, "btnValidate", "openXMLFile", valid));
        }
    }
}
