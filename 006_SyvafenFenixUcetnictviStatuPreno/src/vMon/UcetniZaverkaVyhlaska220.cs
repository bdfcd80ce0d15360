using System.Xml.Serialization;


namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
}
