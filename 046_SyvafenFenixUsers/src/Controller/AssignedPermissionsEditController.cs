namespace Syvafen.Fenix.Users.Controller
{
    using System.Collections.Generic;
    using System.Windows.Forms;
    using Syvafen.Fenix.Forms;
    using Syvafen.Fenix.Users.Data;
    using Syvafen.Fenix.Users.Permissions;

    /// <summary>
    /// Lists all roles of the assignment's application and all owners, ticked where granted. Save
    /// grants the ticked ones, revokes the others and stores the assignment.
    /// </summary>
    [System.CLSCompliant(false)]
    public class AssignedPermissionsEditController : IEditableContentController
    {
        private AssignedPermissions assignment;
        private PermissionsData data;
        private CheckedListBox roles;
        private CheckedListBox owners;
        private ApplicationRoleCollection allRoles;
        private OwnerCollection allOwners;

        public Control CreateContent()
        {
            allRoles = data.FindAllRoles(assignment.Application);
            allOwners = data.FindAllOwners();
            roles = createList(allRoles, role => role.Name, role => assignment.GrantedRoles().ContainsById(role.Id.Value));
            owners = createList(allOwners, owner => owner.Name, owner => assignment.GrantedOwners().Contains(owner));
            TableLayoutPanel content = new TableLayoutPanel() { ColumnCount = 2, RowCount = 1, Size = new System.Drawing.Size(500, 300) };
            content.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50));
            content.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50));
            content.Controls.Add(roles, 0, 0);
            content.Controls.Add(owners, 1, 0);
            return content;
        }

        private static CheckedListBox createList<T>(IList<T> items, System.Func<T, string> text, System.Func<T, bool> granted)
        {
            CheckedListBox list = new CheckedListBox() { Dock = DockStyle.Fill, CheckOnClick = true };
            foreach (T item in items)
            {
                list.Items.Add(text(item), granted(item));
            }
            return list;
        }

        public void Save()
        {
            grantChecked(allRoles, roles, assignment.GrantedRoles());
            grantChecked(allOwners, owners, assignment.GrantedOwners());
            data.ResetAssignment(assignment);
        }

        private static void grantChecked<T>(IList<T> items, CheckedListBox list, IList<T> granted)
        {
            granted.Clear();
            foreach (int index in list.CheckedIndices)
            {
                granted.Add(items[index]);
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
