using System;
using System.Windows;
using System.Windows.Controls;

namespace Syvafen.IDM.ConfigEditorUtil
{
    /// <summary>
    /// Message box with a short text and expandable details (an error's message and stack, or a longer
    /// explanation) and an icon for its kind.
    /// </summary>
    public class msgBoxWithDetails : Window
    {
        public enum enIconStyle { Chyba = 0, Upozorneni = 1, Informace = 2 }

        public msgBoxWithDetails(string text, string podrobnosti, enIconStyle iconStyle, string nadpis)
        {
            Title = nadpis;
            Width = 520;
            SizeToContent = SizeToContent.Height;
            WindowStartupLocation = WindowStartupLocation.CenterScreen;
            var ikona = iconStyle == enIconStyle.Chyba ? "⛔" : iconStyle == enIconStyle.Upozorneni ? "⚠" : "ℹ";
            var ok = new Button { Content = "OK", Width = 80, Margin = new Thickness(8), HorizontalAlignment = HorizontalAlignment.Right, IsDefault = true };
            ok.Click += (s, e) => Close();
            var panel = new StackPanel { Margin = new Thickness(10) };
            panel.Children.Add(new TextBlock { Text = ikona + "  " + text, TextWrapping = TextWrapping.Wrap });
            panel.Children.Add(new Expander { Header = "Podrobnosti", Content = new TextBox { Text = podrobnosti, IsReadOnly = true, TextWrapping = TextWrapping.Wrap, MaxHeight = 300, VerticalScrollBarVisibility = ScrollBarVisibility.Auto } });
            panel.Children.Add(ok);
            Content = panel;
        }

        public static void ShowInformation(string text, string podrobnosti, enIconStyle iconStyle, string nadpis)
        {
            new msgBoxWithDetails(text, podrobnosti, iconStyle, nadpis).ShowDialog();
        }

        public static void ShowError(Exception chyba, enIconStyle iconStyle, string nadpis = "Chyba")
        {
            new msgBoxWithDetails(chyba.Message, chyba.ToString(), iconStyle, nadpis).ShowDialog();
        }
    }
}
