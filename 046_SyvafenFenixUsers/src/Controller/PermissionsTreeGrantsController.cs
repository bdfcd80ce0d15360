namespace Syvafen.Fenix.Users.Controller
{
    using Syvafen.Fenix.Forms;
    using Syvafen.Fenix.Users.Data;

    /// <summary>
    /// Leaf node of an assignment that shows one kind of its grants in a grid.
    /// </summary>
    [System.CLSCompliant(false)]
    public abstract class PermissionsTreeGrantsController : PermissionsTreeNodeController
    {
        private IContentController contentController;

        public override bool HasContent { get { return true; } }

        public override IContentController ContentController { get { return contentController; } }

        public override bool HasSubItems { get { return false; } }

        protected PermissionsTreeGrantsController(PermissionsData data, string text, NamedIcon namedIcon, IContentController contentController)
            : base(data, text, namedIcon)
        {
            this.contentController = contentController;
        }
    }
}
