/*
 * Tests the orders form by loading an XML orders file through its open dialog, then checking the
 * order list, how it handles an unusable file, and the details shown for a picked order. Opened
 * builds a form with the two-order sample already loaded. Ui.Click fills the file dialog with the
 * given path and returns each message box as its title, a new line and its text.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Xunit;

public class OrdersTests
{
    /// <summary>
    /// Two orders in the namespace the form expects, the second with two items, so picking index 1
    /// shows a multi-row item list.
    /// </summary>
    const string Orders = @"<orders xmlns='http://zallafen/xmlfordotnet'>
  <order date='2026-03-05'>
    <items><item itemID='A1' quantity='2'/></items>
    <customer><name>Ann</name><address>1 Elm St</address><phone>555-0100</phone></customer>
  </order>
  <order date='2026-04-09'>
    <items><item itemID='B7' quantity='1'/><item itemID='C3' quantity='12'/></items>
    <customer><name>Bo</name><address>2 Oak Rd</address><phone>555-0199</phone></customer>
  </order>
</orders>";

    static XSDGeneratedClassDemo_CSharp.Form1 Opened()
    {
        var form = new XSDGeneratedClassDemo_CSharp.Form1();
        // The messages are ignored here; a failed load would show up as an empty order list in the
        // tests.
        Ui.Click(form, "btnOpenFile", "openXMLFile", Ui.File("orders.xml", Orders));
        return form;
    }

    [Fact]
    public void OpeningAFileListsItsOrders()
    {
        using (var form = Opened())
        {
            var orders = Ui.Get<ComboBox>(form, "cmbOrders");
            // Entries are named by their one-based position, not by anything in the order.
            Assert.Equal(new[] { "Order 1", "Order 2" }, orders.Items.Cast<string>());

            // A file of another kind is reported and leaves the list as it was; one with no orders empties it.
            Assert.Equal(new[] { "Not an Orders File\nThere is an error in XML document (1, 2)." },
                Ui.Click(form, "btnOpenFile", "openXMLFile", Ui.File("person.xml", "<person><name>Ann</name></person>")));
            // Still two after the failed open, so the earlier list was kept.
            Assert.Equal(2, orders.Items.Count);
            // A correct root with no orders shows no message box yet clears the list.
            Assert.Empty(Ui.Click(form, "btnOpenFile", "openXMLFile", Ui.File("no-orders.xml", "<orders xmlns='http://zallafen/xmlfordotnet'/>")));
            Assert.Empty(orders.Items);
        }
    }

    [Fact]
    public void PickingAnOrderShowsItsDateCustomerAndItems()
    {
        using (var form = Opened())
        {
            Ui.Get<ComboBox>(form, "cmbOrders").SelectedIndex = 1;
            // Built from the same date with ToLongDateString, so the check follows the current
            // culture.
            Assert.Equal(new DateTime(2026, 4, 9).ToLongDateString(), Ui.Get<Label>(form, "lblOrderDate").Text);
            Assert.Equal("Bo\r\n2 Oak Rd\r\n555-0199", Ui.Get<TextBox>(form, "txtCustInfo").Text);
            // Column one holds the item ID and the second subitem the quantity.
            Assert.Equal(new[] { "B7 1", "C3 12" },
                Ui.Get<ListView>(form, "lstItemInfo").Items.Cast<ListViewItem>().Select(i => i.Text + " " + i.SubItems[1].Text));
        }
    }
}
