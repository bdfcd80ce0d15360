/*
 * A user control that creates or updates one daily Windows Task Scheduler task that runs a chosen
 * executable under the SYSTEM account. ZobrazitUdajeProTaskRorScheduler looks the task up by its
 * fixed name with ExistsScheduledTaskRor, which fills an Uloha with the stored path and run time,
 * and then VyplnitUdajeTasku copies that into the hour and minute combo boxes and text boxes. The
 * save button checks the file, builds a new task definition from the combos and text boxes, and
 * registers it in the scheduler's root folder, replacing any task of the same name.
 */
using Syvafen.IDM.ConfigEditorUtil.Properties;
using System;
using System.Collections;
using System.IO;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Forms;
using TaskScheduler;

namespace Syvafen.IDM.ConfigEditorUtil
{
    /// <summary>
    /// Interaction logic for ucTaskRorScheduler.xaml
    /// </summary>
    public partial class ucTaskRorScheduler : System.Windows.Controls.UserControl
    {
        /// <summary>
        /// Carries one task's state between ExistsScheduledTaskRor and VyplnitUdajeTasku, passed by
        /// ref so the lookup's results reach the caller. Hodiny and Minuty hold two-digit strings
        /// such as "07", which must match the combo items exactly.
        /// </summary>
        public struct Uloha
        {
            public string nazevTask;
            public string cestaTask;
            public string Hodiny;
            public string Minuty;
            public bool Existuje;
        }

        /// <summary>
        /// Used both as the name searched for in the scheduler and as the default task name shown
        /// when no task exists yet.
        /// </summary>
        private const string taskNameRor = "Helios Fenix ROR Scheduler";

        public ucTaskRorScheduler()
        {
            InitializeComponent();
        }

        public void ZobrazitUdajeProTaskRorScheduler()
        {
            lblZalozitTask.Content = "Založení naplánované úlohy pro RorScheduler v Plánovači úloh";
            btnTaskSave.Content = "Založit úlohu";
            btnTaskSave.ToolTip = "Založit naplánovanou úlohu pro RorScheduler";

            // Only the name is set here; ExistsScheduledTaskRor fills the path, time and Existuje
            // only on a match, so they stay null or false otherwise.
            Uloha taskRor = new Uloha { nazevTask = taskNameRor };
            if (ExistsScheduledTaskRor(ref taskRor)) // kontrola zda je již task založen
            {
                lblZalozitTask.Content = "Existující naplánovaná úloha pro RorScheduler v Plánovači úloh";
                btnTaskSave.Content = "Uložit úlohu";
                btnTaskSave.ToolTip = "Uložit změny naplánované úlohy pro RorScheduler";
            }

            VyplnitUdajeTasku(ref taskRor);
        }

        internal void VyplnitUdajeTasku(ref Uloha taskRor) // naplni comba s casem spusteni tasku a textbox s jeho cestou
        {
            // Hours 00 to 23 and minutes in five-minute steps (00, 05, …, 55) are added as
            // zero-padded strings, so the selection lookups compare strings.
            for (int i = 0; i <= 23; i++) { cmbHodiny.Items.Add(i.ToString("0#")); }
            for (int i = 0; i < 60;) { cmbMinuty.Items.Add(i.ToString("0#")); i = i + 5; }

            if (taskRor.Existuje == true)
            {
                // A stored time off the five-minute grid, such as minute "07", would not be among
                // the items, so it is added first. The minutes are then re-sorted; plain string
                // sorting is correct because every entry has two digits.
                if (!cmbHodiny.Items.Contains(taskRor.Hodiny)) { cmbHodiny.Items.Add(taskRor.Hodiny); }
                if (!cmbMinuty.Items.Contains(taskRor.Minuty)) { cmbMinuty.Items.Add(taskRor.Minuty); }
                ArrayList.Adapter(cmbMinuty.Items).Sort();

                // The items are plain strings with no value path, so SelectedValue selects the
                // item equal to the string.
                cmbHodiny.SelectedValue = taskRor.Hodiny;
                cmbMinuty.SelectedValue = taskRor.Minuty;
                txtCestaZnak.Text = taskRor.cestaTask.Trim();
                txtCestaZnak.ToolTip = taskRor.cestaTask.Trim();
                txtRorTaskName.Text = taskRor.nazevTask.Trim();
            }
            else
            {
                cmbHodiny.SelectedIndex = 0;
                cmbMinuty.SelectedIndex = 0;
                txtCestaZnak.Text = "";
                txtRorTaskName.Text = taskNameRor;
            }
        }

        // ******************************************************************** user control button actions

        private void btnVyberZnakClick(object sender, RoutedEventArgs e)
        {
            try
            {
                string cestaExe = VybratSouborExe();
                // An empty result means the dialog was cancelled or no file was picked, so the
                // current path is kept.
                if (!String.IsNullOrEmpty(cestaExe) == true)
                {
                    txtCestaZnak.Text = cestaExe;
                    txtCestaZnak.ToolTip = cestaExe;
                }
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Nelze vybrat soubor RorScheduler.exe");
            }
        }

        private void TextBoxTextChanged(object sender, TextChangedEventArgs e)
        {
        }

        private bool KontrolaSoubor(string soubor)
        {
            long delka = 0;

            // An empty or blank path fails without a message; the caller shows its own warning.
            if (soubor.Trim().Length == 0) { return false; }

            // If the file can't be read, delka stays 0. The zero-size warning then follows as well,
            // and the method returns false.
            try { delka = new FileInfo(soubor).Length; }
            catch (Exception) { System.Windows.MessageBox.Show("Vybraný soubor nebyl nalezen nebo cesta k němu není správná.", "Kontrola souboru", MessageBoxButton.OK, MessageBoxImage.Warning); }

            // A readable but empty file is rejected too, since a zero-length executable cannot
            // run.
            if (delka == 0)
            {
                System.Windows.MessageBox.Show("Vybraný soubor má nulovou velikost.", "Kontrola souboru", MessageBoxButton.OK, MessageBoxImage.Warning);
                return false;
            }

            return true;
        }

        private static string VybratSouborExe()
        {
            string cestaExe = string.Empty;

            using (OpenFileDialog ofd = new OpenFileDialog())
            {
                ofd.Filter = Properties.Resources.OpenConfigurationFileDialogFilterExe;
                ofd.DefaultExt = "*.exe;";
                // The dialog result is not checked; a cancelled dialog leaves FileName empty,
                // which the check below turns into an empty return.
                ofd.ShowDialog();

                if (string.IsNullOrWhiteSpace(ofd.FileName) == false)
                {
                    cestaExe = ofd.FileName;
                }
            }

            return cestaExe;
        }

        private void btnZpetNaZalozkuRorClick(object sender, RoutedEventArgs e)
        {
            // Restores the main window for the return trip: it re-enables the storage options and
            // buttons, hides the organization and task tabs, shows all other tabs and selects the
            // tab named TabRor.
            MainWindow mainWindow = System.Windows.Application.Current.MainWindow as MainWindow;
            mainWindow.RadUlozisteSamostatne.IsEnabled = true;
            mainWindow.RadUlozisteSpol.IsEnabled = true;

            mainWindow.TabOstatni.IsEnabled = mainWindow.BtnCopy.IsEnabled = mainWindow.BtnUkoncit.IsEnabled = true;
            ItemCollection collectionTabItems = mainWindow.TabConfiguration.Items;
            TabItem tiTabulkaRor = new TabItem();
            foreach (TabItem titem in collectionTabItems)
            {
                if (titem.Name == "TabRorOrganizace" || titem.Name == "TabSysTaskRor") { titem.Visibility = Visibility.Collapsed; }
                else { titem.Visibility = Visibility.Visible; }

                if (titem.Name == "TabRor") { tiTabulkaRor = titem; }
            }

            tiTabulkaRor.IsSelected = true;
        }

        private void btnTaskSaveClick(object sender, RoutedEventArgs e)
        {
            // Nothing is written unless the user confirms, and nothing is written unless the path
            // then passes KontrolaSoubor.
            if (System.Windows.MessageBox.Show("Uložit naplánovanou úlohu pro spouštění RorScheduler ?", "Naplánovaná úloha", MessageBoxButton.YesNo, MessageBoxImage.Question) != MessageBoxResult.Yes) { return; }

            if (KontrolaSoubor(txtCestaZnak.Text.Trim()) == false)
            {
                System.Windows.MessageBox.Show("Nabyla vybrána cesta s umístěním programu RorScheduler nebo má soubor nulovou velikost!", "Kontrola zadných hodnot", MessageBoxButton.OK, MessageBoxImage.Warning);
                return;
            }

            TaskScheduler.ITaskService scheduler = new TaskScheduler.TaskScheduler();
            // Null arguments connect to the local scheduler with the current user's credentials.
            scheduler.Connect(null, null, null, null);

            TaskScheduler.ITaskDefinition task = scheduler.NewTask(0);

            task.RegistrationInfo.Description = "Spouštění úlohy ROR Scheduler pro rozklikávací rozpočet ROR";
            task.RegistrationInfo.Author = "Syvafen Solutions, a.s.";

            task.Settings.Enabled = true;
            task.Settings.Hidden = false;    // The task will be visible
            task.Settings.Compatibility = TaskScheduler._TASK_COMPATIBILITY.TASK_COMPATIBILITY_V2_1;
            task.Settings.Priority = 4;

            task.Principal.UserId = "SYSTEM";

            // Create the trigger, spusteni kazdy den ve zvoleny cas
            TaskScheduler.ITrigger trigger = task.Triggers.Create(TaskScheduler._TASK_TRIGGER_TYPE2.TASK_TRIGGER_DAILY);

            // The trigger start time is built as an ISO 8601 string; hour "07" and minute "05"
            // give "T07:05:00". It is appended to today's date to form "yyyy-MM-ddT07:05:00", and
            // the daily trigger then repeats at that time.
            string cas = "T" + cmbHodiny.SelectedItem.ToString() + ":" + cmbMinuty.SelectedValue.ToString() + ":00";
            trigger.StartBoundary = DateTime.Now.ToString("yyyy-MM-dd") + cas;
            trigger.Enabled = true;

            IActionCollection actions = task.Actions;
            _TASK_ACTION_TYPE aType = _TASK_ACTION_TYPE.TASK_ACTION_EXEC;
            IAction action = actions.Create(aType);
            switch (aType)
            {
                case _TASK_ACTION_TYPE.TASK_ACTION_EXEC:
                    (action as IExecAction).WorkingDirectory = @"C:\Program Files (x86)\Syvafen Solutions\Ror Scheduler";
                    (action as IExecAction).Path = @"C:\Program Files (x86)\Syvafen Solutions\Ror Scheduler\RorScheduler.exe";
                    (action as IExecAction).Path = txtCestaZnak.Text.Trim();

                    // nastavi cestu na slozku na adresar, kde je exe soubor.
                    IExecAction exec = (action as IExecAction);
                    // The working directory follows whatever path ends up in Path, so the
                    // executable starts in its own folder.
                    exec.WorkingDirectory = Path.GetDirectoryName(exec.Path);

                    break;

                case _TASK_ACTION_TYPE.TASK_ACTION_SEND_EMAIL:
                    break;

                case _TASK_ACTION_TYPE.TASK_ACTION_SHOW_MESSAGE:
                    break;

                default:
                    break;
            }

            ITaskFolder taskFolder = scheduler.GetFolder(@"\");

            string tName = txtRorTaskName.Text.Trim();

            try
            {
                // TASK_CREATE together with TASK_UPDATE creates the task or overwrites an existing
                // one of that name. The SYSTEM user with the service-account logon type needs no
                // password. Registration errors are shown with their details and abort before the
                // success message.
                taskFolder.RegisterTaskDefinition(tName, task, (int)(_TASK_CREATION.TASK_CREATE | _TASK_CREATION.TASK_UPDATE), "SYSTEM", null, _TASK_LOGON_TYPE.TASK_LOGON_SERVICE_ACCOUNT, "");
            }
            catch (Exception ex) { System.Windows.MessageBox.Show("Problém při ukládání naplánované úlohy " + Environment.NewLine + ex.Source + Environment.NewLine + ex.StackTrace + " " + Environment.NewLine + ex.Message, "Naplánovaná úloha", MessageBoxButton.OK, MessageBoxImage.Error); return; }

            System.Windows.MessageBox.Show("Naplánovaná úloha byla uložena v Plánovači úloh.", "Naplánovaná úloha", MessageBoxButton.OK, MessageBoxImage.Information);
        }

        public static bool ExistsScheduledTaskRor(ref Uloha taskRor)
        {
            // Existuje is reset first, so a struct reused from an earlier call cannot report a
            // task that is gone.
            bool bExistsTaskRor = taskRor.Existuje = false;

            TaskScheduler.ITaskService scheduler = new TaskScheduler.TaskScheduler();
            scheduler.Connect(null, null, null, null);
            ITaskFolder taskFolder = scheduler.GetFolder(@"\");

            // Try to retrieve the specified task definition object.
            if (taskFolder.GetTasks(0).Count > 0)
            {
                // Flag 1 also lists hidden tasks. Only the root folder is searched, matching where
                // btnTaskSave registers the task.
                IRegisteredTaskCollection taskCollection = taskFolder.GetTasks(1);
                foreach (IRegisteredTask task in taskCollection)
                {
                    if (task.Name == taskRor.nazevTask)
                    {
                        const string command1 = "<Command>";
                        const string command2 = "</Command>";

                        int s1 = task.Xml.IndexOf(command1);
                        int s2 = task.Xml.IndexOf(command2);
                        // Takes the text between the first <Command> and </Command> in the task
                        // XML. With s1 = 100 and s2 = 130, it starts at 109 with length 130 − 100
                        // − 10 + 1 = 21, ending just before the closing tag.
                        taskRor.cestaTask = task.Xml.Substring(s1 + command1.Length, (s2 - s1) - command2.Length + 1);

                        // The time shown comes from the next scheduled run, not from the trigger
                        // definition, formatted to match the combo items.
                        taskRor.Hodiny = task.NextRunTime.Hour.ToString("00");
                        taskRor.Minuty = task.NextRunTime.Minute.ToString("00");

                        taskRor.Existuje = bExistsTaskRor = true;
                    }
                }
            }

            return bExistsTaskRor;
        }

#pragma warning disable IDE0051 // Remove unused private members
        private void TextBoxFocus(object sender, RoutedEventArgs e) {
#pragma warning restore IDE0051 // Remove unused private members
        }
    }
}
