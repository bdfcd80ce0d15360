// Stand-in for the Windows Task Scheduler 2.0 COM library (TaskScheduler type library of taskschd.dll), which this
// machine does not have. It keeps the tasks of the root folder as task XML files in a folder of its own
// (%LOCALAPPDATA%/TaskScheduler, or the folder named by the TASKSCHEDULER_STORE variable): registering writes the
// definition (description, author, daily start boundary, the program to run and its working directory), reading
// lists the stored tasks with their next daily run.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace TaskScheduler
{
    public enum _TASK_COMPATIBILITY { TASK_COMPATIBILITY_AT = 0, TASK_COMPATIBILITY_V1 = 1, TASK_COMPATIBILITY_V2 = 2, TASK_COMPATIBILITY_V2_1 = 3 }
    public enum _TASK_TRIGGER_TYPE2 { TASK_TRIGGER_DAILY = 2 }
    public enum _TASK_ACTION_TYPE { TASK_ACTION_EXEC = 0, TASK_ACTION_SEND_EMAIL = 6, TASK_ACTION_SHOW_MESSAGE = 7 }
    [Flags] public enum _TASK_CREATION { TASK_CREATE = 2, TASK_UPDATE = 4 }
    public enum _TASK_LOGON_TYPE { TASK_LOGON_INTERACTIVE_TOKEN = 3, TASK_LOGON_SERVICE_ACCOUNT = 5 }

    public interface ITaskService
    {
        void Connect(object serverName, object user, object domain, object password);
        ITaskDefinition NewTask(uint flags);
        ITaskFolder GetFolder(string path);
    }

    public interface IRegistrationInfo { string Description { get; set; } string Author { get; set; } }
    public interface ITaskSettings { bool Enabled { get; set; } bool Hidden { get; set; } _TASK_COMPATIBILITY Compatibility { get; set; } int Priority { get; set; } }
    public interface IPrincipal { string UserId { get; set; } }
    public interface ITrigger { string StartBoundary { get; set; } bool Enabled { get; set; } }
    public interface ITriggerCollection { ITrigger Create(_TASK_TRIGGER_TYPE2 type); }
    public interface IAction { }
    public interface IExecAction : IAction { string Path { get; set; } string WorkingDirectory { get; set; } }
    public interface IActionCollection { IAction Create(_TASK_ACTION_TYPE type); }

    public interface ITaskDefinition
    {
        IRegistrationInfo RegistrationInfo { get; }
        ITaskSettings Settings { get; }
        IPrincipal Principal { get; }
        ITriggerCollection Triggers { get; }
        IActionCollection Actions { get; }
    }

    public interface IRegisteredTask { string Name { get; } string Xml { get; } DateTime NextRunTime { get; } }
    public interface IRegisteredTaskCollection : IEnumerable { int Count { get; } }

    public interface ITaskFolder
    {
        IRegisteredTask RegisterTaskDefinition(string path, ITaskDefinition definition, int flags, object userId, object password, _TASK_LOGON_TYPE logonType, object sddl);
        IRegisteredTaskCollection GetTasks(int flags);
    }

    /// <summary>The Task Scheduler service (coclass TaskScheduler).</summary>
    public class TaskScheduler : ITaskService
    {
        internal static string Store => Environment.GetEnvironmentVariable("TASKSCHEDULER_STORE")
            ?? Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "TaskScheduler");

        private bool _connected;

        public void Connect(object serverName, object user, object domain, object password) { _connected = true; }

        public ITaskDefinition NewTask(uint flags) => new TaskDefinition();

        public ITaskFolder GetFolder(string path)
        {
            if (!_connected)
                throw new InvalidOperationException("Not connected to the Task Scheduler service.");
            if (path != @"\")
                throw new FileNotFoundException("Task folder not found: " + path);
            return new TaskFolder();
        }
    }

    internal class RegistrationInfo : IRegistrationInfo { public string Description { get; set; } public string Author { get; set; } }
    internal class TaskSettings : ITaskSettings { public bool Enabled { get; set; } public bool Hidden { get; set; } public _TASK_COMPATIBILITY Compatibility { get; set; } public int Priority { get; set; } }
    internal class Principal : IPrincipal { public string UserId { get; set; } }
    internal class Trigger : ITrigger { public string StartBoundary { get; set; } public bool Enabled { get; set; } }
    internal class ExecAction : IExecAction { public string Path { get; set; } public string WorkingDirectory { get; set; } }

    internal class TriggerCollection : List<Trigger>, ITriggerCollection
    {
        public ITrigger Create(_TASK_TRIGGER_TYPE2 type) { var trigger = new Trigger(); Add(trigger); return trigger; }
    }

    internal class ActionCollection : List<ExecAction>, IActionCollection
    {
        public IAction Create(_TASK_ACTION_TYPE type)
        {
            if (type != _TASK_ACTION_TYPE.TASK_ACTION_EXEC)
                throw new NotSupportedException("Only program actions are kept.");
            var action = new ExecAction();
            Add(action);
            return action;
        }
    }

    internal class TaskDefinition : ITaskDefinition
    {
        public IRegistrationInfo RegistrationInfo { get; } = new RegistrationInfo();
        public ITaskSettings Settings { get; } = new TaskSettings();
        public IPrincipal Principal { get; } = new Principal();
        public ITriggerCollection Triggers { get; } = new TriggerCollection();
        public IActionCollection Actions { get; } = new ActionCollection();
    }

    internal class RegisteredTask : IRegisteredTask
    {
        public string Name { get; set; }
        public string Xml { get; set; }

        /// <summary>The next run of the daily trigger: today at its time if that is still ahead, else tomorrow.</summary>
        public DateTime NextRunTime
        {
            get
            {
                XNamespace ns = TaskFolder.Ns;
                string start = XDocument.Parse(Xml).Descendants(ns + "StartBoundary").Select(e => e.Value).FirstOrDefault();
                if (start == null)
                    return DateTime.MinValue;
                var time = DateTime.Parse(start, System.Globalization.CultureInfo.InvariantCulture).TimeOfDay;
                var next = DateTime.Today + time;
                return next > DateTime.Now ? next : next.AddDays(1);
            }
        }
    }

    internal class RegisteredTaskCollection : List<IRegisteredTask>, IRegisteredTaskCollection { }

    internal class TaskFolder : ITaskFolder
    {
        internal static readonly XNamespace Ns = "http://schemas.microsoft.com/windows/2004/02/mit/task";

        public IRegisteredTask RegisterTaskDefinition(string path, ITaskDefinition definition, int flags, object userId, object password, _TASK_LOGON_TYPE logonType, object sddl)
        {
            if (string.IsNullOrWhiteSpace(path) || path.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0)
                throw new ArgumentException("Invalid task name: " + path);
            string file = Path.Combine(TaskScheduler.Store, path + ".xml");
            bool exists = File.Exists(file);
            if (exists && (flags & (int)_TASK_CREATION.TASK_UPDATE) == 0)
                throw new InvalidOperationException("The task exists: " + path);
            if (!exists && (flags & (int)_TASK_CREATION.TASK_CREATE) == 0)
                throw new FileNotFoundException("The task does not exist: " + path);

            var trigger = ((TriggerCollection)definition.Triggers).FirstOrDefault();
            var action = ((ActionCollection)definition.Actions).FirstOrDefault();
            var xml = new XDocument(new XElement(Ns + "Task",
                new XElement(Ns + "RegistrationInfo",
                    new XElement(Ns + "Description", definition.RegistrationInfo.Description),
                    new XElement(Ns + "Author", definition.RegistrationInfo.Author)),
                new XElement(Ns + "Triggers",
                    new XElement(Ns + "CalendarTrigger",
                        new XElement(Ns + "StartBoundary", trigger?.StartBoundary),
                        new XElement(Ns + "Enabled", trigger?.Enabled == true ? "true" : "false"),
                        new XElement(Ns + "ScheduleByDay", new XElement(Ns + "DaysInterval", 1)))),
                new XElement(Ns + "Principals", new XElement(Ns + "Principal", new XElement(Ns + "UserId", definition.Principal.UserId))),
                new XElement(Ns + "Settings",
                    new XElement(Ns + "Enabled", definition.Settings.Enabled ? "true" : "false"),
                    new XElement(Ns + "Hidden", definition.Settings.Hidden ? "true" : "false"),
                    new XElement(Ns + "Priority", definition.Settings.Priority)),
                new XElement(Ns + "Actions",
                    new XElement(Ns + "Exec",
                        new XElement(Ns + "Command", action?.Path),
                        new XElement(Ns + "WorkingDirectory", action?.WorkingDirectory)))));
            Directory.CreateDirectory(TaskScheduler.Store);
            xml.Save(file);
            return new RegisteredTask { Name = path, Xml = xml.ToString(SaveOptions.DisableFormatting) };
        }

        public IRegisteredTaskCollection GetTasks(int flags)
        {
            var tasks = new RegisteredTaskCollection();
            if (Directory.Exists(TaskScheduler.Store))
                foreach (string file in Directory.GetFiles(TaskScheduler.Store, "*.xml").OrderBy(f => f))
                    tasks.Add(new RegisteredTask { Name = Path.GetFileNameWithoutExtension(file), Xml = XDocument.Load(file).ToString(SaveOptions.DisableFormatting) });
            return tasks;
        }
    }
}
