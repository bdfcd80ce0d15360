namespace Syvafen.SingleSignOn.Properties {
    /// <summary>
    ///   Třída prostředku pro vyhledání prostředků s řízeným jazykem a dalšími.
    /// </summary>
    // Tato třída byla generována automaticky třídou StronglyTypedResourceBuilder,
    // vygenerovanou ze souboru Resources.resx pomocí nástroje, např. ResGen
    // či Visual Studio.
    // Chcete-li přidat nebo odebrat člen, upravte prosím soubor .ResX a spusťte ResGen
    // s vyvoláním možnosti /str, nebo tento projekt sestavte znovu ve Visual Studiu.
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    internal class Resources {
        
        private static global::System.Resources.ResourceManager resourceMan;
        
        private static global::System.Globalization.CultureInfo resourceCulture;
        
        [global::System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
        internal Resources() {
        }
        
        /// <summary>
        ///   Vrací ukládanou instanci ResourceManager použitou touto třídou.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (object.ReferenceEquals(resourceMan, null)) {
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("Syvafen.SingleSignOn.Properties.Resources", typeof(Resources).Assembly);
                    resourceMan = temp;
                }
                return resourceMan;
            }
        }
        
        /// <summary>
        ///   Přepisuje vlastnost CurrentUICulture aktuálního vlákna pro všechna
        ///   vyhledání prostředků pomocí této třídy silného typu.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Globalization.CultureInfo Culture {
            get {
                return resourceCulture;
            }
            set {
                resourceCulture = value;
            }
        }
        
        /// <summary>
        ///   Vyhledá lokalizovaný řetězec podobný Vlastnost {0} má hodnotu Nothing.
        /// </summary>
        internal static string PropertyX0IsNull {
            get {
                return ResourceManager.GetString("PropertyX0IsNull", resourceCulture);
            }
        }
    }
}
