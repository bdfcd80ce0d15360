/*
 * Forces the Text bindings of the TextBoxes directly inside a Grid to push their text to the
 * source, and reports whether any of them failed validation.
 */
using System.Windows.Controls;
using System.Windows.Data;

namespace Syvafen.IDM.Client.Validation
{
    public static class VaLidateInput
    {
        public static bool Validate(Grid gridToValidate)
        {
            bool isValid = true;
            BindingExpression expression = null;

            foreach (var child in gridToValidate.Children)
            {
                // The exact type comparison skips subclasses of TextBox, and nested panels are not
                // searched.
                if (child.GetType() == typeof(TextBox))
                {
                    expression = ((TextBox)child).GetBindingExpression(TextBox.TextProperty);
                    if (expression != null)
                    {
                        // UpdateSource runs the binding's validation rules, which sets HasError;
                        // the loop keeps going after a failure so every box is validated and
                        // marked.
                        expression.UpdateSource();
                        if (isValid && expression.HasError)
                        {
                            isValid = false;
                        }
                    }
                }
            }
            return isValid;
        }
    }
}
