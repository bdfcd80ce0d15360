/*
 * Registers five attached properties that let any DependencyObject, such as a navigation tree
 * item, carry a level, an image name, an object type, an object id and a parent object id for data
 * templates to bind to. The static constructor fills the five fields, and each Set or Get method
 * only wraps SetValue or GetValue on the given object.
 */
using System;
using System.Windows;

namespace Syvafen.IDM.Client.Business
{
    /// <summary>
    /// Rozsiřuje TreeViewItem o propertisy pro využití v dataTemplate
    /// </summary>
    public static class TreeViewItemProps
    {
        /// <summary>
        /// The four Int32 properties are registered without a default value, so WPF supplies 0, and
        /// the getters return 0 for an object on which nothing was set.
        /// </summary>
        public static readonly DependencyProperty ItemLevelProperty;
        /// <summary>
        /// Defaults to an empty string; the TreeNavigationItem constructors set it to the path of
        /// the folder icon.
        /// </summary>
        public static readonly DependencyProperty ItemImageNameProperty;
        public static readonly DependencyProperty ItemObjektTypProperty;
        public static readonly DependencyProperty ItemObjektIdProperty;
        public static readonly DependencyProperty ItemNadrizenyObjektIdProperty;

        public static void SetItemLevel(DependencyObject obj, Int32 value)
        {
            obj.SetValue(ItemLevelProperty, value);
        }

        public static Int32 GetItemLevel(DependencyObject obj)
        {
            // The unboxing cast is safe because the registered type makes SetValue reject anything
            // that is not an Int32.
            return (Int32)obj.GetValue(ItemLevelProperty);
        }

        public static void SetItemImageName(DependencyObject obj, String value)
        {
            obj.SetValue(ItemImageNameProperty, value);
        }

        public static void SetItemObjektTyp(DependencyObject obj, Int32 value)
        {
            obj.SetValue(ItemObjektTypProperty, value);
        }

        public static Int32 GetItemObjektTyp(DependencyObject obj)
        {
            return (Int32)obj.GetValue(ItemObjektTypProperty);
        }

        public static void SetItemObjektId(DependencyObject obj, Int32 value)
        {
            obj.SetValue(ItemObjektIdProperty, value);
        }

        public static Int32 GetItemObjektId(DependencyObject obj)
        {
            return (Int32)obj.GetValue(ItemObjektIdProperty);
        }

        public static void SetItemNadrizenyObjektId(DependencyObject obj, Int32 value)
        {
            obj.SetValue(ItemNadrizenyObjektIdProperty, value);
        }

        public static Int32 GetItemNadrizenyObjektId(DependencyObject obj)
        {
            return (Int32)obj.GetValue(ItemNadrizenyObjektIdProperty);
        }

        /// <summary>
        /// Runs before any static member is used, so the fields are never null inside the
        /// accessors; registering the same name twice for this owner would throw.
        /// </summary>
        static TreeViewItemProps()
        {
            TreeViewItemProps.ItemLevelProperty = DependencyProperty.RegisterAttached("ItemLevel", typeof(Int32), typeof(TreeViewItemProps), new UIPropertyMetadata((PropertyChangedCallback)null));

            TreeViewItemProps.ItemImageNameProperty = DependencyProperty.RegisterAttached("ItemImageName", typeof(String), typeof(TreeViewItemProps), new UIPropertyMetadata(string.Empty));

            TreeViewItemProps.ItemObjektTypProperty = DependencyProperty.RegisterAttached("ItemObjektTyp", typeof(Int32), typeof(TreeViewItemProps), new UIPropertyMetadata((PropertyChangedCallback)null));

            TreeViewItemProps.ItemObjektIdProperty = DependencyProperty.RegisterAttached("ItemObjektId", typeof(Int32), typeof(TreeViewItemProps), new UIPropertyMetadata((PropertyChangedCallback)null));

            TreeViewItemProps.ItemNadrizenyObjektIdProperty = DependencyProperty.RegisterAttached("ItemNadrizenyObjektId", typeof(Int32), typeof(TreeViewItemProps), new UIPropertyMetadata((PropertyChangedCallback)null));
        }
    }
}
