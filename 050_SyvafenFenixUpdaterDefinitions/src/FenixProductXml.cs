using System;
using System.Xml;

namespace Syvafen.Fenix.Updater.Definitions {
  /// <summary>
  /// Vybuduje informace o produktu Fenix z XML souboru
  /// </summary>
  public class FenixProductXml : ProductXML {

    /// <summary>
    /// Konstruktor Fenix produktu z Xlm
    /// </summary>
    /// <param name="product"></param>
    public FenixProductXml(Product product)
      : base(product) {
    }

    /// <summary>
    /// Vytvoří instanci produktu z XML souboru
    /// </summary>
    /// <param name="fileName">XML soubor</param>
    /// <returns></returns>
    public FenixProduct RestoreFromXML(String fileName) {

      XmlDocument productDoc = new XmlDocument();
      productDoc.Load(fileName);

      XmlNode node = productDoc.DocumentElement;
      FenixProduct result = new FenixProduct();
      getAttributesProduct(node, result);
      getElementsProduct(node, result);

      return result;
    }
  }
}
