namespace Syvafen.Fenix.Forms {
    /// <summary>
    /// Strongly typed list of the <see cref="TreeBrowserNodeController"/> instances.
    /// </summary>
    public class TreeBrowserNodeControllerCollection : BusinessCollectionBase<TreeBrowserNodeController> {
    }
}
