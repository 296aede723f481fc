using System;

namespace DRALAVIA
{
    /// <summary>
    /// What the program reads from the current licence, whether a full licence or the trial.
    /// </summary>
    public interface IClientLicense
    {
        DateTime EffectiveEndDate { get; }
        bool IsTrial { get; }
        bool IsValid();
    }
}
