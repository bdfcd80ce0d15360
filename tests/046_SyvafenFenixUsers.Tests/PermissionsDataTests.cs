using System;
using System.Data;
using System.Linq;
using CheckedListBox = System.Windows.Forms.CheckedListBox;
using Control = System.Windows.Forms.Control;
using Syvafen.Fenix.SpolecneKlient;
using Syvafen.Fenix.Users.Controller;
using Syvafen.Fenix.Users.Permissions;
using Xunit;

public class PermissionsDataTests
{
    [Fact]
    public void EditDialogSaveRevokesUncheckedRolesAndOwners()
    {
        TestPermissionsData data = new TestPermissionsData();
        AssignedPermissions assignment = data.FindAssignedPermissions(data.FindAllApplications()[0], data.FindAllUsers()[0]);
        Assert.Equal(new[] { "Obec A", "Obec B" }, assignment.GrantedOwners().Select(o => o.Name));
        AssignedPermissionsEditController editor = new AssignedPermissionsEditController(assignment, data);
        Control content = editor.CreateContent();
        CheckedListBox roles = (CheckedListBox)content.Controls[0], owners = (CheckedListBox)content.Controls[1];
        roles.SetItemChecked(1, false);
        owners.SetItemChecked(1, false);

        // The rows are changed in the data set; writing them ends at the database, absent here.
        Assert.ThrowsAny<Exception>(() => { editor.Save(); });

        Assert.Equal(DataRowState.Deleted, data.Rows.uzivsk.Rows.Cast<DataRow>().Single(r => r.RowState != DataRowState.Unchanged).RowState);
        Assert.Null(data.Rows.uzivsk.FindByid_uzivid_skup(10, 101));
        Assert.NotNull(data.Rows.uzivsk.FindByid_uzivid_skup(10, 100));
        Assert.Null(data.Rows.apl_maj_uziv.FindByid_aplid_uzivico(1, 10, 87654321m));
        Assert.NotNull(data.Rows.apl_maj_uziv.FindByid_aplid_uzivico(1, 10, 12345678m));
        Assert.Equal(DataRowState.Unchanged, data.Rows.uzivsel.FindByid_uzs(500).RowState);
    }

    [Fact]
    public void EditDialogListsAllRolesAndOwnersAndSaveGrantsTheTickedOnes()
    {
        TestPermissionsData data = new TestPermissionsData();
        AssignedPermissions assignment = data.FindAssignedPermissions(data.FindAllApplications()[0], data.FindAllUsers()[1]);
        AssignedPermissionsEditController editor = new AssignedPermissionsEditController(assignment, data);
        Control content = editor.CreateContent();
        CheckedListBox roles = (CheckedListBox)content.Controls[0], owners = (CheckedListBox)content.Controls[1];
        Assert.Equal(new object[] { "Účetní", "Čtenář" }, roles.Items.Cast<object>());
        Assert.Equal(new object[] { "Obec A", "Obec B" }, owners.Items.Cast<object>());
        Assert.Empty(roles.CheckedIndices.Cast<int>().Concat(owners.CheckedIndices.Cast<int>()));
        roles.SetItemChecked(1, true);
        owners.SetItemChecked(0, true);

        Assert.ThrowsAny<Exception>(() => { editor.Save(); });

        Assert.Equal(DataRowState.Added, data.Rows.uzivsk.FindByid_uzivid_skup(11, 101).RowState);
        Assert.Null(data.Rows.uzivsk.FindByid_uzivid_skup(11, 100));
        Assert.Equal(DataRowState.Added, data.Rows.apl_maj_uziv.FindByid_aplid_uzivico(1, 11, 12345678m).RowState);
    }

    [Fact]
    public void NewIntervalGetsAGeneratedKeyAndBadAssignmentsAreRefused()
    {
        TestPermissionsData data = new TestPermissionsData();
        Application ucr = data.FindAllApplications()[0];
        var novak = data.FindAllUsers()[0];
        AssignedPermissions assignment = data.FindAssignedPermissions(ucr, novak);
        DataRestrictionInterval old = assignment.GrantedIntervals().Single();
        Assert.Equal(500, old.Id.Value);
        DataRestrictionInterval added = new DataRestrictionInterval(old.Restriction, old.Owner, novak) { Min = "0100", Max = "0199" };
        assignment.GrantedIntervals().Add(added);

        Assert.ThrowsAny<Exception>(() => { data.ResetAssignment(assignment); });
        Assert.Equal(700, added.Id.Value);
        Assert.Equal(DataRowState.Added, data.Rows.uzivsel.FindByid_uzs(700).RowState);
        Assert.Equal(DataRowState.Unchanged, data.Rows.uzivsel.FindByid_uzs(500).RowState);

        Assert.Throws<InvalidOperationException>(() => { new Syvafen.Fenix.Users.Data.PermissionsData().ResetAssignment(assignment); });
        Assert.Throws<ArgumentException>(() => { data.ResetAssignment(new AssignedPermissions(new Syvafen.Fenix.Users.User(99, "x", "", false), ucr)); });
    }

    [Fact]
    public void PermissionsOfRolesAreMergedAndAnIntervalWithoutOwnerIsReported()
    {
        TestPermissionsData data = new TestPermissionsData();
        Application ucr = data.FindAllApplications()[0];
        var roles = data.FindGrantedRoles(ucr, data.FindAllUsers()[0]);
        Assert.Equal(new[] { "Doklady", "Sestavy" }, data.FindPermissions(roles).Select(p => p.Name));
        Assert.Equal("UCR", ucr.Code);
        Assert.Empty(data.FindApplicationsWithGrant(data.FindAllUsers()[1]));

        data.Rows.uzivsel.FindByid_uzs(500).ico = 11111111m;
        UnexpectedValueException ex = Assert.Throws<UnexpectedValueException>(() => data.FindAssignedPermissions(ucr, data.FindAllUsers()[0]));
        Assert.Equal("11111111", ex.Data["row.ico"]);
    }
}
