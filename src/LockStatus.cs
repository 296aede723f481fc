using System.ComponentModel;

namespace DRALAVIA
{
    /// <summary>
    /// Lock state of a system or a zone assignment. INHERIT takes the state of the level above.
    /// Stored in data files as its integer value.
    /// </summary>
    public enum LockStatus
    {
        [Description(nameof(Properties.Resources.LOCKSTATUS_INHERIT))]
        INHERIT = 0,
        [Description(nameof(Properties.Resources.LOCKSTATUS_UNLOCKED))]
        UNLOCKED = 1,
        [Description(nameof(Properties.Resources.LOCKSTATUS_LOCKED))]
        LOCKED = 2
    }
}
