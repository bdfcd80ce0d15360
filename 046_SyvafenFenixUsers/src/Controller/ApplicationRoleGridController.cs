/*
 * Builds a grid controller over a collection of application roles, using a fixed model with a Name
 * column and a Description column, and reports that rows may be removed.
 */
using System;
using Syvafen.Fenix.Forms;
using Syvafen.Fenix.Users.Permissions;

namespace Syvafen.Fenix.Users.Controller
{
    [CLSCompliant(false)]
    public class ApplicationRoleGridController : GridController<ApplicationRole>
    {
        public override bool CanRemoveContent() => true;

        public ApplicationRoleGridController(ApplicationRoleCollection data)
            : base(data, createModel())
        {
        }

        private static GridModel<ApplicationRole> createModel()
        {
            GridModel<ApplicationRole> model = new GridModel<ApplicationRole>();
            model.Columns.Add(new GridModelColumn("Name", "Název"));
            model.Columns.Add(new GridModelColumn("Description", "Popis"));
            // Index 1 is the Description column because it was added second, so reordering the Add
            // calls above would move this weight to a different column.
            model.Columns[1].FillWeight = 200F;

            return model;
        }
    }
}
