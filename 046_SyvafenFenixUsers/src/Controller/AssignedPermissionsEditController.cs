namespace Syvafen.Fenix.Users.Controller
{
    using System.Collections.Generic;
    using System.Windows.Forms;
    using Syvafen.Fenix.Forms;
    using Syvafen.Fenix.Users.Data;
    using Syvafen.Fenix.Users.Permissions;

    /// <summary>
    /// Lists the roles and owners of an assignment, all ticked. Save revokes the ones unticked and
    /// stores the assignment.
    /// </summary>
    [System.CLSCompliant(false)]
    public class AssignedPermissionsEditController : IEditableContentController
    {
        private AssignedPermissions assignment;
        private PermissionsData data;
        private CheckedListBox roles;
        private CheckedListBox owners;

        public Control CreateContent()
        {
            roles = createList(assignment.GrantedRoles(), role => role.Name);
            owners = createList(assignment.GrantedOwners(), owner => owner.Name);
            TableLayoutPanel content = new TableLayoutPanel() { ColumnCount = 2, RowCount = 1, Size = new System.Drawing.Size(500, 300) };
            content.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50));
            content.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50));
            content.Controls.Add(roles, 0, 0);
            content.Controls.Add(owners, 1, 0);
            return content;
        }

        private static CheckedListBox createList<T>(IList<T> items, System.Func<T, string> text)
        {
            CheckedListBox list = new CheckedListBox() { Dock = DockStyle.Fill, CheckOnClick = true };
            foreach (T item in items)
            {
                list.Items.Add(text(item), true);
            }
            return list;
        }

        public void Save()
        {
            revokeUnchecked(assignment.GrantedRoles(), roles);
            revokeUnchecked(assignment.GrantedOwners(), owners);
            data.ResetAssignment(assignment);
        }

        private static void revokeUnchecked<T>(IList<T> granted, CheckedListBox list)
        {
            for (int index = list.Items.Count - 1; index >= 0; index--)
            {
                if (!list.GetItemChecked(index))
                {
                    granted.RemoveAt(index);
                }
            }
        }

        public void Cancel()
        {
        }

        public bool CanRemoveContent()
        {
            return true;
        }

        public void CleanUpAfterContentRemoved()
        {
        }

        public AssignedPermissionsEditController(AssignedPermissions assignment, PermissionsData data)
        {
            this.assignment = assignment;
            this.data = data;
        }
    }
}
