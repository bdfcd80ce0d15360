/*
 * Reads and edits user permissions held in one PermissionsDataSet, which the instance loads from
 * Connector.Database on the first call that goes through fillAll and then keeps for its whole
 * lifetime. The Find methods turn dataset rows into domain objects: applications, users, roles,
 * owners, data restrictions with their intervals, and role permissions. ResetAssignment works the
 * other way. It checks the assignment's user, compares its roles, owners and intervals with the
 * stored rows, deletes what is no longer granted, adds what is new, and only then saves.
 * FindOwner, FindRolePermissions, FindPermissions and the restriction-based interval lookup do not
 * call fillAll, so they need an earlier loading call on the same instance.
 */
using System;
using System.Data.Common;
using Syvafen.Fenix.SpolecneKlient;
using Syvafen.Fenix.SpolecneKlient.Data;
using Syvafen.Fenix.Users.Core;
using Syvafen.Fenix.Users.Permissions;
using Syvafen.Fenix.Users.Data.PermissionsDataSetTableAdapters;
using Syvafen.Fenix.Internals;

namespace Syvafen.Fenix.Users.Data
{
	/// <summary>
	/// Resource for user permissions stored with this application.
	/// </summary>
	public class PermissionsData : IDisposable
	{
		/// <summary>
		/// Null until fillAll or ReplaceInstanceDataForTesting sets it; every row lookup below
		/// reads this single cached dataset.
		/// </summary>
		private PermissionsDataSet data = null;
		/// <summary>
		/// Source of new id_uzs keys for interval rows; addGrantedIntervals wraps it in a batch
		/// generator, and the property setter lets a caller swap it before use.
		/// </summary>
		private TableKeyGenerator keyGenerator;

		/// <summary>
		/// Caches User objects by id_uziv so that FindAllUsers returns the same instance for a
		/// given user on every call.
		/// </summary>
		private System.Collections.Generic.Dictionary<int, User> userMap = new System.Collections.Generic.Dictionary<int, User>();

		/// <summary>
		/// Setting data here makes fillAll skip the database load, because fillAll only loads while
		/// data is null.
		/// </summary>
		protected void ReplaceInstanceDataForTesting(PermissionsDataSet testData)
		{
			data = testData;
		}

		public TableKeyGenerator KeyGenerator
		{
			get { return keyGenerator; }
			set { keyGenerator = value; }
		}

		/// <summary>
		/// Creates instance of PermissionsData class.
		/// </summary>
		public PermissionsData()
		{
			this.keyGenerator = new TableKeyGenerator();
		}

		public void ResetAssignment(AssignedPermissions assignment)
		{
			if (assignment == null)
			{
				throw new ArgumentNullException("assignment");
			}

			// ResetAssignment does not load data itself, so the dataset must already have been
			// filled by earlier Find calls on this instance.
			if (data == null)
			{
				throw new InvalidOperationException("Data are not filled yet. Given assignment is not created from this instance.");
			}

			// Validation runs first, so a bad user throws before any row is deleted or added.
			validateUser(assignment);
			ResetRoles(assignment);
			ResetOwners(assignment);
			ResetIntervals(assignment);

			// The three resets only change rows in memory; this single Save persists them
			// together, and nothing is saved if an earlier step throws.
			data.Save();
		}

		/// <summary>
		/// Rejects a null user, a user whose Id is empty, or an id with no uzivatel row, because
		/// the later steps use User.Id.Value and that row without checking.
		/// </summary>
		private void validateUser(AssignedPermissions assignment)
		{
			if (assignment.User == null)
			{
				throw new ArgumentException("Assignment with null User property is not allowed.", "assignment");
			}

			if (assignment.User.Id.IsEmpty)
			{
				throw new ArgumentException("Assignment with not saved User is not allowed.", "assignment");
			}

			if (data.uzivatel.FindByid_uziv(assignment.User.Id.Value) == null)
			{
				throw new ArgumentException(String.Format("Data does not contain user with Id = {0}", assignment.User.Id.Value), "assignment");
			}
		}

		/// <summary>
		/// Makes no Save call and does no loading of its own, so its row changes stay only in the
		/// in-memory dataset.
		/// </summary>
		public void ResetRoles(AssignedPermissions assignment)
		{
			deleteRevokedRoles(assignment);
			addGrantedRoles(assignment);
		}

		/// <summary>
		/// Compares the stored roles with the assignment's roles by Id and deletes the uzivsk link
		/// row of each stored role missing from the new set. Example: stored 1, 2, 3 and granted 2,
		/// 4 deletes the rows for 1 and 3.
		/// </summary>
		private void deleteRevokedRoles(AssignedPermissions assignment)
		{
			ApplicationRoleCollection grantedRoles = FindGrantedRoles(assignment.Application, assignment.User);
			ApplicationRoleCollection newGrants = new ApplicationRoleCollection();
			newGrants.AddRange(assignment.GrantedRoles());
			foreach (ApplicationRole role in grantedRoles)
			{
				if (!newGrants.ContainsById(role.Id.Value))
				{
					// The row exists because FindGrantedRoles found this role through the same
					// uzivsk key.
					data.uzivsk.FindByid_uzivid_skup(assignment.User.Id.Value, role.Id.Value).Delete();
				}
			}
		}

		/// <summary>
		/// Adds a uzivsk row, linked to the user and role parent rows, only for a granted role that
		/// has none yet; in the example above only role 4 gets a row.
		/// </summary>
		private void addGrantedRoles(AssignedPermissions assignment)
		{
			foreach (ApplicationRole role in assignment.GrantedRoles())
			{
				if (data.uzivsk.FindByid_uzivid_skup(assignment.User.Id.Value, role.Id.Value) == null)
				{
					data.uzivsk.AdduzivskRow(data.uzivatel.FindByid_uziv(assignment.User.Id.Value), data.aplskup.FindByid_skup(role.Id.Value));
				}
			}
		}

		public void ResetOwners(AssignedPermissions assignment)
		{
			deleteRevokedOwners(assignment);
			addGrantedOwners(assignment);
		}

		/// <summary>
		/// Owner links are keyed by application, user and owner number; a stored owner that
		/// Contains does not find among the new owners has its apl_maj_uziv row deleted.
		/// </summary>
		private void deleteRevokedOwners(AssignedPermissions assignment)
		{
			foreach (Owner oldGrant in FindGrantedOwners(assignment.Application, assignment.User))
			{
				if (!assignment.GrantedOwners().Contains(oldGrant))
				{
					data.apl_maj_uziv.FindByid_aplid_uzivico(assignment.Application.Id.Value, assignment.User.Id.Value, oldGrant.IdentificationNumber.Value).Delete();
				}
			}
		}

		/// <summary>
		/// Adds an apl_maj_uziv row only where the three-part key has none yet, so saving the same
		/// owners again adds nothing.
		/// </summary>
		private void addGrantedOwners(AssignedPermissions assignment)
		{
			foreach (Owner grant in assignment.GrantedOwners())
			{
				if (data.apl_maj_uziv.FindByid_aplid_uzivico(assignment.Application.Id.Value, assignment.User.Id.Value, grant.IdentificationNumber.Value) == null)
				{
					data.apl_maj_uziv.Addapl_maj_uzivRow(
						data.aplikace.FindByid_apl(assignment.Application.Id.Value),
						data.uzivatel.FindByid_uziv(assignment.User.Id.Value),
						data.majitel.FindByico(grant.IdentificationNumber.Value));
				}
			}
		}

		public void ResetIntervals(AssignedPermissions assignment)
		{
			deleteRevokedIntervals(assignment);
			addGrantedIntervals(assignment);
		}

		/// <summary>
		/// A stored interval that Contains does not find among the assignment's intervals is
		/// deleted through its own id_uzs.
		/// </summary>
		private void deleteRevokedIntervals(AssignedPermissions assignment)
		{
			foreach (DataRestrictionInterval oldGrant in FindGrantedDataRestrictionIntervals(assignment.Application, assignment.User))
			{
				if (!assignment.GrantedIntervals().Contains(oldGrant))
				{
					tagIntervalAssignmentForDelete(oldGrant);
				}
			}
		}

		private void tagIntervalAssignmentForDelete(DataRestrictionInterval interval)
		{
			PermissionsDataSet.uzivselRow row = data.uzivsel.FindByid_uzs(interval.Id.Value);
			// A missing row is skipped rather than treated as an error.
			if (row != null)
			{
				row.Delete();
			}
		}

		private void addGrantedIntervals(AssignedPermissions assignment)
		{
			// Stored intervals are read again here, after the deletes; any granted interval not
			// among them gets a new row.
			DataRestrictionIntervalCollection oldGrants = FindGrantedDataRestrictionIntervals(assignment.Application, assignment.User);
			// This local generator draws id_uzs keys for table uzivsel from the KeyGenerator
			// property, and its name hides the field of the same name.
			TableKeysBatchGenerator keyGenerator = new TableKeysBatchGenerator(this.KeyGenerator, "uzivsel", "id_uzs");

			foreach (DataRestrictionInterval grant in assignment.GrantedIntervals())
			{
				if (!oldGrants.Contains(grant))
				{
					// The new key is written into the grant's own Id, so the caller's interval
					// object carries the stored id after the call.
					grant.Id.Value = keyGenerator.NextKey();
					// The row links to grant.User and to the grant's own restriction and owner,
					// not to assignment.User.
					data.uzivsel.AdduzivselRow(
						grant.Id.Value,
						data.uzivatel.FindByid_uziv(grant.User.Id.Value),
						data.aplsel.FindByid_sel(grant.Restriction.Id.Value),
						grant.Min,
						grant.Max,
						data.majitel.FindByico(grant.Owner.IdentificationNumber.Value));
				}
			}
		}

		/// <summary>
		/// Walks the application's aplskup role rows and keeps those with a uzivsk row for this
		/// user; an unknown application or user gives an empty collection.
		/// </summary>
		public virtual ApplicationRoleCollection FindGrantedRoles(Application application, User user)
		{
			fillAll();
			ApplicationRoleCollection roles = new ApplicationRoleCollection();
			PermissionsDataSet.aplikaceRow applicationRow = data.aplikace.FindByid_apl(application.Id.Value);
			PermissionsDataSet.uzivatelRow userRow = data.uzivatel.FindByid_uziv(user.Id.Value);
			if (applicationRow != null & userRow != null)
			{
				foreach (PermissionsDataSet.aplskupRow roleRow in applicationRow.GetaplskupRows())
				{
					if (data.uzivsk.FindByid_uzivid_skup(userRow.id_uziv, roleRow.id_skup) != null)
					{
						roles.Add(createApplicationRoleFromRow(application, roleRow));
					}
				}
			}
			return roles;
		}

		public virtual ApplicationRoleCollection FindAllRoles(Application application)
		{
			fillAll();
			ApplicationRoleCollection roles = new ApplicationRoleCollection();
			foreach (PermissionsDataSet.aplskupRow roleRow in data.aplikace.FindByid_apl(application.Id.Value).GetaplskupRows())
			{
				roles.Add(createApplicationRoleFromRow(application, roleRow));
			}
			return roles;
		}

		private ApplicationRole createApplicationRoleFromRow(Application application, PermissionsDataSet.aplskupRow row)
		{
			return new ApplicationRole(application, row.id_skup, row.nazev_skup.Trim(), row.popis_skup.Trim());
		}

		/// <summary>
		/// Keeps the user's apl_maj_uziv rows for this application and skips a link whose majitel
		/// parent row is absent, which can happen because constraints are off at load.
		/// </summary>
		public virtual OwnerCollection FindGrantedOwners(Application application, User user)
		{
			fillAll();
			PermissionsDataSet.apl_maj_uzivRow[] rows = data.uzivatel.FindByid_uziv(user.Id.Value).Getapl_maj_uzivRows();
			OwnerCollection owners = new OwnerCollection();
			foreach (PermissionsDataSet.apl_maj_uzivRow apl_maj_uziv in rows)
			{
				if (apl_maj_uziv.id_apl == application.Id.Value)
				{
					PermissionsDataSet.majitelRow owner = apl_maj_uziv.majitelRow;
					if (owner != null)
					{
						owners.Add(createOwnerFromRow(owner));
					}
				}
			}
			return owners;
		}

		public virtual OwnerCollection FindAllOwners()
		{
			fillAll();
			OwnerCollection owners = new OwnerCollection();
			foreach (PermissionsDataSet.majitelRow row in data.majitel)
			{
				owners.Add(createOwnerFromRow(row));
			}
			return owners;
		}

		/// <summary>
		/// Each call builds a fresh assignment from the stored state; edits to it reach storage
		/// only through ResetAssignment.
		/// </summary>
		public virtual AssignedPermissions FindAssignedPermissions(Application application, User user)
		{
			AssignedPermissions assignedPermissions = new AssignedPermissions(user, application);
			assignedPermissions.Grant(FindGrantedRoles(application, user));
			assignedPermissions.Grant(FindGrantedOwners(application, user));
			assignedPermissions.Grant(FindGrantedDataRestrictionIntervals(application, user));
			return assignedPermissions;
		}

		public virtual Owner FindOwner(decimal identificationValue)
		{
			return FindOwner(new IdentificationNumber(identificationValue));
		}

		/// <summary>
		/// Returns null when no majitel row has this number.
		/// </summary>
		public virtual Owner FindOwner(IdentificationNumber identification)
		{
			Owner result = null;
			PermissionsDataSet.majitelRow majitelRow = data.majitel.FindByico(identification.Value);
			if (majitelRow != null)
			{
				result = createOwnerFromRow(majitelRow);
			}
			return result;
		}

		private static Owner createOwnerFromRow(PermissionsDataSet.majitelRow majitelRow)
		{
			if (majitelRow == null)
			{
				return null;
			}
			// The name loses only its trailing characters here, while roles and applications are
			// trimmed on both sides.
			return new Owner(new IdentificationNumber(majitelRow.ico), majitelRow.naz_org.TrimEnd());
		}

		/// <summary>
		/// Lists each restriction of the application once, if the user has at least one interval
		/// row for it. Example: interval rows with id_sel 5, 5 and 7 against restrictions 5, 7 and
		/// 9 give 5 and 7, and ExistsWithId stops the second 5.
		/// </summary>
		public virtual DataRestrictionCollection FindGrantedDataRestrictions(Application application, User user)
		{
			fillAll();

			DataRestrictionCollection grantedRestrictions = new DataRestrictionCollection();
			PermissionsDataSet.uzivselRow[] allUsersRestrictionIntervalRows = data.uzivatel.FindByid_uziv(user.Id.Value).GetuzivselRows();

			foreach (PermissionsDataSet.aplselRow restriction in data.aplikace.FindByid_apl(application.Id.Value).GetaplselRows())
			{
				foreach (PermissionsDataSet.uzivselRow restrictionIntervalRow in allUsersRestrictionIntervalRows)
				{
					if (restrictionIntervalRow.id_sel == restriction.id_sel && !grantedRestrictions.ExistsWithId(restriction.id_sel))
					{
						DataRestriction dataRestriction = createDataRestrictionDefinitionFromRow(restriction, application);
						grantedRestrictions.Add(dataRestriction);
					}
				}
			}

			return grantedRestrictions;
		}

		private static DataRestriction createDataRestrictionDefinitionFromRow(PermissionsDataSet.aplselRow row, Application application)
		{
			return new DataRestriction(application)
			{
				Name = row.jmeno_sel.TrimEnd(),
				Kind = row.typ_sel,
				Description = row.popis_sel.TrimEnd(),
				Id = {Value = row.id_sel},
				TableName = row.tabulka_sel,
				Length = row.delka_sel,
			};
		}

		public virtual DataRestrictionIntervalCollection FindGrantedDataRestrictionIntervals(Application application, User user)
		{
			DataRestrictionIntervalCollection result = new DataRestrictionIntervalCollection();
			DataRestrictionCollection grantedRestrictions = FindGrantedDataRestrictions(application, user);

			foreach (DataRestriction restriction in grantedRestrictions)
			{
				result.AddRange(FindGrantedDataRestrictionIntervals(restriction, user));
			}
			return result;
		}

		public virtual DataRestrictionIntervalCollection FindGrantedDataRestrictionIntervals(DataRestriction restriction, User user)
		{
			// Starts from the restriction's interval rows for every user and keeps only this
			// user's rows.
			PermissionsDataSet.uzivselRow[] allUsersRestrictionIntervalRows = data.aplsel.FindByid_sel(restriction.Id.Value).GetuzivselRows();
			return findUsersIntervals(allUsersRestrictionIntervalRows, restriction, user);
		}

		private DataRestrictionIntervalCollection findUsersIntervals(PermissionsDataSet.uzivselRow[] allUsersRestrictionIntervalRows, DataRestriction restriction, User user)
		{
			DataRestrictionIntervalCollection result = new DataRestrictionIntervalCollection();
			foreach (PermissionsDataSet.uzivselRow row in allUsersRestrictionIntervalRows)
			{
				if (row.id_uziv == user.Id.Value)
				{
					result.Add(createRestrictionDataIntervalFromRow(restriction, user, row));
				}
			}
			return result;
		}

		private DataRestrictionInterval createRestrictionDataIntervalFromRow(DataRestriction restriction, User user, PermissionsDataSet.uzivselRow row)
		{
			// Each interval needs its owner; a row that points to an absent majitel row throws
			// here instead of producing an interval without one.
			Owner owner = FindOwner(row.ico);
			if (owner == null)
			{
				var exception = new UnexpectedValueException($"Pro omezení dat nebyl nenalezen vlastník s IČ {row.ico}.");
				// The owner number, restriction id and user id are attached to the exception data
				// so the stored row can be identified.
				ExceptionDataAdder.AddToData(exception, "row.ico", row.ico.ToString());
				ExceptionDataAdder.AddToData(exception, "row.id_sel", row.id_sel.ToString());
				ExceptionDataAdder.AddToData(exception, "row.id_uziv", row.id_uziv.ToString());
				throw exception;
			}
			return new DataRestrictionInterval(restriction, owner, user)
			{
				Min = row.dmez_uz.TrimEnd(),
				Max = row.hmez_uz.TrimEnd(),
				Id = {Value = row.id_uzs}
			};
		}

		public virtual ApplicationCollection FindAllApplications()
		{
			fillAll();
			ApplicationCollection applications = new ApplicationCollection();
			foreach (PermissionsDataSet.aplikaceRow row in data.aplikace)
			{
				Application application = new Application();
				application.Id.Value = row.id_apl;
				application.Name = row.nazev_apl.Trim();
				application.Code = row.prefix_apl.Trim();
				applications.Add(application);
			}
			return applications;
		}

		public virtual UserCollection FindAllUsers()
		{
			fillAll();
			UserCollection users = new UserCollection();
			foreach (PermissionsDataSet.uzivatelRow row in data.uzivatel)
			{
				// Only the first call for an id builds a User; later calls reuse the cached
				// object.
				if (!this.userMap.ContainsKey(row.id_uziv))
				{
					User user = createUserFromRow(row);
					this.userMap.Add(user.Id.Value, user);
				}
				users.Add(this.userMap[row.id_uziv]);
			}
			return users;
		}

		private static User createUserFromRow(PermissionsDataSet.uzivatelRow row)
		{
			// The last constructor argument is true only when typ_uziv equals 1.
			return new User(row.id_uziv, row.login_uziv.Trim(), row.popis_uziv.Trim(), row.typ_uziv == 1);
		}

		public virtual ApplicationCollection FindApplicationsWithGrant(User user)
		{
			fillAll();
			ApplicationCollection applications = new ApplicationCollection();
			foreach (Application application in FindAllApplications())
			{
				// An application counts when the user holds at least one of its roles; this runs
				// FindGrantedRoles once per application.
				if (FindGrantedRoles(application, user).Count > 0)
				{
					applications.Add(application);
				}
			}
			return applications;
		}

		/// <summary>
		/// Merges the permissions of all given roles and keeps the first one seen for each
		/// permission Id. Example: roles granting ids 1, 2 and 2, 3 give 1, 2, 3.
		/// </summary>
		public ApplicationPermissionCollection FindPermissions(System.Collections.Generic.ICollection<ApplicationRole> roles)
		{
			ApplicationPermissionCollection result = new ApplicationPermissionCollection();
			foreach (ApplicationRole role in roles)
			{
				foreach (ApplicationPermission permission in FindRolePermissions(role))
				{
					if (!result.Contains(permission.Id.Value))
					{
						result.Add(permission);
					}
				}
			}
			return result;
		}

		public ApplicationPermissionCollection FindRolePermissions(ApplicationRole role)
		{
			ApplicationPermissionCollection permissions = new ApplicationPermissionCollection();
			// Follows each skupfun link row of the role to its aplfun parent row.
			PermissionsDataSet.skupfunRow[] functionRoleRows = data.aplskup.FindByid_skup(role.Id.Value).GetskupfunRows();
			foreach (PermissionsDataSet.skupfunRow functionRoleRow in functionRoleRows)
			{
				PermissionsDataSet.aplfunRow cfunRow = functionRoleRow.aplfunRow;
				ApplicationPermission permission = createPermissionFromDataRow(role, cfunRow);
				permissions.Add(permission);
			}
			return permissions;
		}

		private static ApplicationPermission createPermissionFromDataRow(ApplicationRole role, PermissionsDataSet.aplfunRow permissionData)
		{
			return new ApplicationPermission(role.Application)
			{
				Code = { Value = permissionData.kod_fun },
				Description = permissionData.cel_popis_fun.TrimEnd(),
				Name = permissionData.str_popis_fun.TrimEnd(),
				Id = { Value = permissionData.id_fun },
			};
		}

		public bool IsRestrictionDefined(Application forApplication)
		{
			fillAll();
			// True when the application has at least one aplsel restriction row.
			return data.aplikace.FindByid_apl(forApplication.Id.Value).GetaplselRows().Length > 0;
		}

		private void fillAll()
		{
			// Loads only while data is null, so the first caller pays for the fill and every later
			// call reuses the same rows without reloading.
			if (this.data == null)
			{
				this.data = new PermissionsDataSet(Connector.Database);
				// With constraints off, rows whose related rows are missing still load, and some
				// lookups above check for such missing parents.
				this.data.EnforceConstraints = false;
				this.data.BeginInit();
				this.data.FillAll();
				this.data.EndInit();
			}
		}

		#region Implementace IDiposable
		public void Dispose()
		{
			Dispose(true);
			// After an explicit Dispose the finalizer has nothing left to do, so it is suppressed.
			GC.SuppressFinalize(this);
		}

		protected virtual void Dispose(bool disposing)
		{
			// On the finalizer path disposing is false, so the managed dataset is left alone.
			if (disposing)
			{
				if (data != null)
				{
					data.Dispose();
				}
			}
		}

		~PermissionsData()
		{
			Dispose(false);
		}
		#endregion
	}
}
