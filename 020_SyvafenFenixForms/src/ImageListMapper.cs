/*
 * Stores named icons in a WinForms ImageList, resized to the list's image size, and looks them up
 * by name or index. Names act as keys, and an icon whose name is already stored is not added
 * again.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace Syvafen.Fenix.Forms
{
    public class ImageListMapper
    {
        private ImageList imageStore;
        
        public int Count
        {
            get
            {
                return imageStore.Images.Count;
            }
        }
        
        public void Store(NamedIcon namedIcon)
        {
            // The first icon stored under a name is kept; later icons with the same name are
            // ignored even when their images differ.
            if (!imageStore.Images.ContainsKey(namedIcon.Name))
            {
                // http://stackoverflow.com/questions/1167842/in-net-c-how-do-you-resize-an-icon-to-32x32-before-displaying-it-in-a-picture
                imageStore.Images.Add(namedIcon.Name, new Icon(namedIcon.Icon, imageStore.ImageSize));
            }
        }
        
        public Image Restore(string name)
        {
            return imageStore.Images[name];
        }
        
        /// <summary>
        /// Returns -1 when no image is stored under the name, as ImageList key lookups do.
        /// </summary>
        public int IndexOfName(string name)
        {
            return imageStore.Images.IndexOfKey(name);
        }
        
        public ImageListMapper(ImageList imageStore)
        {
            if (imageStore == null)
            {
                throw new ArgumentNullException("imageStore");
            }
            
            this.imageStore = imageStore;
        }
    }
}
