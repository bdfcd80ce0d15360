namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56;

using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

public partial class OsobaFyzickaJmenoType : IOsobaFyzickaJmenoType, ITextType, IValueString
{
}
