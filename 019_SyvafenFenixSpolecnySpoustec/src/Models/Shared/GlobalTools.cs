/*
 * Wraps the WinForms folder and file pickers so that callers get the chosen path, or an empty
 * string when the user cancels. It also quotes a directory path for use on a command line. The
 * dialogs are modal and block until closed.
 */
using System.IO;
using WindowsInstaller;
using Syvafen.Fenix.SpolecnySpoustec.Models.Modules.SQLFunctions;
using System.Windows.Forms;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared
{
    internal class GlobalTools
    {
        /// <summary>
        /// Global method, «»Lets the user choose path to install a product«»
        /// </summary>
        public static string ChooseFolder(string selectedPath, bool showNewFolderButton, string description)
        {
            FolderBrowserDialog folderBrowserDialog = new FolderBrowserDialog
            {
                SelectedPath = selectedPath,
                ShowNewFolderButton = showNewFolderButton,
                Description = description
            };
            var resultChooseFolder = folderBrowserDialog.ShowDialog();
            // Cancel gives an empty string; any other result returns the selected path, which
            // starts out as selectedPath.
            if (resultChooseFolder == System.Windows.Forms.DialogResult.Cancel) return string.Empty;
            return folderBrowserDialog.SelectedPath;
        }

        /// <summary>
        /// Global method, «»Lets the user choose file to specified path & file type«»
        /// </summary>
        public static string ChooseFile(string initialDirectory, string fileName, string description, string defaultExt, string filter)
        {
            // Only the name part preselects the file: C:\Data\in.xml becomes in.xml, and the
            // folder comes from initialDirectory.
            fileName = System.IO.Path.GetFileName(fileName);
            OpenFileDialog fileBrowserDialog = new OpenFileDialog()
            {
                AddExtension = false,
                CheckFileExists = true,
                CheckPathExists = true,
                DefaultExt = defaultExt,
                FileName = fileName,
                InitialDirectory = initialDirectory,
                Filter = filter,
                Multiselect = false,
                ShowHelp = false,
                Title = description,
            };
            var resultChooseFile = fileBrowserDialog.ShowDialog();
            if (resultChooseFile == System.Windows.Forms.DialogResult.Cancel) return string.Empty;
            return fileBrowserDialog.FileName;
        }
        /// <summary>
        /// Global method, «»Checks, if input path, that is entering CMD line, ends with backslash«»
        /// </summary>
        public static string TreatPathToCmdLine(string InputPath)
        {
            // Trace for C:\Fenix: a backslash is appended, then the path is quoted with one more
            // backslash before the closing quote, giving "C:\Fenix\\". Under the usual Windows
            // argument parsing, a doubled backslash before a quote yields one backslash, so the
            // quote still ends the argument. A null path throws.
            if (!InputPath.EndsWith(@"\"))
            {
                InputPath = InputPath + @"\";
            }
            InputPath = @"""" + InputPath + @"\""";
            return InputPath;
        }
    }
}
