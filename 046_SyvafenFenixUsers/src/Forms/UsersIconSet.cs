/*
 * Holds the Users assembly's icons as NamedIcon objects, each pairing a fixed name with an image
 * from the assembly resources, and exposes them through static read-only properties. All
 * properties except CopyUserPermissions return a shared cached object.
 */
using System;
using Syvafen.Fenix.Forms;
using Syvafen.Fenix.Users.Properties;

namespace Syvafen.Fenix.Users.Forms
{
	/// <summary>
	/// Provides reusable icons for the Users assembly.
	/// </summary>
	[CLSCompliant(false)]
	public static class UsersIconSet
	{
		/// <summary>
		/// Each of these fields is created once, when the class is first used, so every read of its
		/// property returns the same NamedIcon instance to all callers.
		/// </summary>
		private static NamedIcon application = new NamedIcon("Application", Resources.Application);
		private static NamedIcon applicationCollection = new NamedIcon("ApplicationCollection", Resources.ApplicationCollection);
		private static NamedIcon user = new NamedIcon("User", Resources.User);
		private static NamedIcon administratorUser = new NamedIcon("AdministratorUser", Resources.AdministratorUser);
		private static NamedIcon userCollection = new NamedIcon("UserCollection", Resources.UserCollection);
		private static NamedIcon permissions = new NamedIcon("Permissions", Resources.Permissions);
		private static NamedIcon role = new NamedIcon("Role", Resources.Role);
		private static NamedIcon roleCollection = new NamedIcon("RoleCollection", Resources.RoleCollection);
		private static NamedIcon owner = new NamedIcon("Owner", Resources.Owner);
		private static NamedIcon ownerCollection = new NamedIcon("OwnerCollection", Resources.OwnerCollection);
		private static NamedIcon dataRestriction = new NamedIcon("DataRestriction", Resources.DataRestriction);
		private static NamedIcon dataRestrictionCollection = new NamedIcon("DataRestrictionCollection", Resources.DataRestrictionCollection);
		private static NamedIcon assignedPermissions = new NamedIcon("AssignedPermissions", Resources.AssignedPermissions);

		/// <summary>
		/// The properties only hand out the cached field, so any change a caller makes to a
		/// returned icon is seen by every other caller.
		/// </summary>
		public static NamedIcon Application { get { return application; } }
		public static NamedIcon ApplicationCollection { get { return applicationCollection; } }
		public static NamedIcon User { get { return user; } }
		public static NamedIcon AdministratorUser { get { return administratorUser; } }
		public static NamedIcon UserCollection { get { return userCollection; } }
		public static NamedIcon Permissions { get { return permissions; } }
		public static NamedIcon Role { get { return role; } }
		public static NamedIcon RoleCollection { get { return roleCollection; } }
		public static NamedIcon Owner { get { return owner; } }
		public static NamedIcon OwnerCollection { get { return ownerCollection; } }
		public static NamedIcon DataRestriction { get { return dataRestriction; } }
		public static NamedIcon DataRestrictionCollection { get { return dataRestrictionCollection; } }
		public static NamedIcon AssignedPermissions { get { return assignedPermissions; } }
		/// <summary>
		/// Unlike the others, this property builds a new NamedIcon on every read, so two reads give
		/// distinct objects with the same name and image.
		/// </summary>
		public static NamedIcon CopyUserPermissions { get { return new NamedIcon("CopyUserPermissions", Resources.CopyUserPermissions); } }
	}
}
