namespace DRALAVIA.Properties {
    internal sealed partial class Settings {
        public Settings() {
            // Mono saves a user setting that still holds its default as an empty value, which
            // reads back empty; giving each one its own value first makes Mono write it.
            this.SettingsSaving += (sender, e) => {
                foreach (global::System.Configuration.SettingsPropertyValue v in this.PropertyValues)
                    if (v.Property.Attributes[typeof(global::System.Configuration.UserScopedSettingAttribute)] != null) v.PropertyValue = v.PropertyValue;
            };
        }
    }
}
