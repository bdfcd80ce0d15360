/*
 * A WPF user control that shows one organization's chart-tab settings in its fields, plus helpers
 * that turn an XML node's content into indented text and join strings with semicolons. The
 * settings constructor fills the tab name, color boxes, graph fields and invoice checkbox in turn.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Media;
using System.Xml;

namespace Syvafen.IDM.ConfigEditorUtil
{
  /// <summary>
  /// Interaction logic for ucZalozkaKonfigGraf.xaml
  /// </summary>
  public partial class ucZalozkaKonfigGraf : UserControl
  {
    public ucZalozkaKonfigGraf()
    {
      InitializeComponent();
    }

    public ucZalozkaKonfigGraf(WebSluzbaRor.GetOrganizationsResponseOrganizationCFG orgKonfig)
    {
      InitializeComponent();


      txtZalozkaNazev.Text = orgKonfig.ZalozkaName;
      if (orgKonfig.Color.Length > 0)
      {
        //barvy
        for (int i = 0; i < orgKonfig.Color.Length; i++)
        {
          // Color[i] goes to the box named with i+1, so Color[0] fills txtGrafBarva1; a color with
          // no matching box is skipped.
          string txtName = "txtGrafBarva" + (i + 1).ToString();

          System.Windows.Controls.TextBox textBox = (System.Windows.Controls.TextBox)this.FindName(txtName);
          if (textBox != null)
          {
            textBox.Text = orgKonfig.Color[i];
          }
        }
      }
      txtGrafId.Text = orgKonfig.GraphId;
      txtGrafJmeno.Text = orgKonfig.GraphName;
      txtGrafRychlostAnimace.Text = orgKonfig.Speed;

      // A null flag unchecks the box and returns early.
      if(orgKonfig.FakturyFlg == null)
      {
        checkFakturyRozpad.IsChecked = false;
        return;
      }

      // Values other than 0, 1, false or true, in any case, leave the checkbox at its XAML
      // default.
      switch (orgKonfig.FakturyFlg.ToLower())
      {
        case "0": { checkFakturyRozpad.IsChecked = false; break; }
        case "1": { checkFakturyRozpad.IsChecked = true;break; }
        case "false": { checkFakturyRozpad.IsChecked = false; break; }
        case "true": { checkFakturyRozpad.IsChecked = true; break; }

      }


    }

    /// <summary>
    /// Konvertování XmlNode do string.
    /// </summary>
    /// <returns>Obsah XmlNode ve string.</returns>
    /// <param name="node">Konvertovaný XmlNode.</param>
    /// <param name="indentation">Počet znaků odsazení pro každou úroveň elementů.</param>
    public string ConvertXmlNodeToString(XmlNode node, int indentation)
    {
      using (StringWriter sw = new StringWriter())
      {
        using (XmlTextWriter xw = new XmlTextWriter(sw))
        {
          xw.Formatting = Formatting.Indented;
          xw.Indentation = indentation;
          // Only the node's children are written, not the node's own tag.
          node.WriteContentTo(xw);
        }

        // Read after the inner using block, so the disposed writer has flushed its output.
        return sw.ToString();
      }
    }

    private string ConvertStringArrayToStringJoin(string[] array)
    {
      // For example, {"a","b"} becomes "a;b".
      return string.Join(";", array);
    }

  }
}
