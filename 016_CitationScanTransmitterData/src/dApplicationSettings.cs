/*
 * Loads every setting in one group from tblSetting into a NameValueCollection. Each key is built
 * in SQL as category and key joined by a dot, then lowercased, so callers must look keys up in
 * lowercase.
 */
using System;
using System.Collections.Specialized;
using Database_Base_Class.Database;

namespace CitationScanTransmitter.Data
{
    public class dApplicationSettings : DataModuleCore
    {
        const string _settings_sql = "select (SettingCategory + '.' + SettingKey) as SettingKey, SettingValue from tblSetting with (nolock) WHERE SettingGroup = @SettingGroup";
        public dApplicationSettings(string connection) : base(connection) { }
        
        public NameValueCollection GetSettings(string settingGroup)
        {
            NameValueCollection settings = new NameValueCollection();

            using (DataCommand _cmd = base.NewSqlCommand(_settings_sql))
            {
                _cmd.NewParameter.StringParameter("@settingGroup", settingGroup);
                using (DataReader _reader = _cmd.ExecuteReader())
                {
                    while (_reader.Read())
                    {
                        // NameValueCollection.Add keeps duplicates. If two rows give the same
                        // combined key, both values are kept under it, and Get returns them joined
                        // by commas.
                        settings.Add(_reader.ReadString("SettingKey").ToLower(), _reader.ReadString("SettingValue"));
                    }
                }
            }
            return settings;
        }
    }
}
