namespace Connector_Log_Mgt.My.Resources
{
[global::Microsoft.VisualBasic.CompilerServices.StandardModuleAttribute()]
[global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")]
[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
[global::Microsoft.VisualBasic.HideModuleNameAttribute()]
internal sealed class Resources
{
    private static global::System.Resources.ResourceManager resourceMan;
    private static global::System.Globalization.CultureInfo resourceCulture;

    [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
    internal static global::System.Resources.ResourceManager ResourceManager
    {
        get
        {
            if (object.ReferenceEquals(resourceMan, null))
            {
                global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("Connector_Log_Mgt.Resources", typeof(Resources).Assembly);
                resourceMan = temp;
            }
            return resourceMan;
        }
    }

    [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
    internal static global::System.Globalization.CultureInfo Culture
    {
        get
        {
            return resourceCulture;
        }
        set
        {
            resourceCulture = value;
        }
    }

    internal static string Config_Output_File_Name
    {
        get
        {
            return ResourceManager.GetString("Config_Output_File_Name", resourceCulture);
        }
    }

    internal static string Config_Retry_Web_Service_Trigger
    {
        get
        {
            return ResourceManager.GetString("Config_Retry_Web_Service_Trigger", resourceCulture);
        }
    }

    internal static string Config_Template_Call_Stream
    {
        get
        {
            return ResourceManager.GetString("Config_Template_Call_Stream", resourceCulture);
        }
    }

    internal static string Connector_Access_Type
    {
        get
        {
            return ResourceManager.GetString("Connector_Access_Type", resourceCulture);
        }
    }

    internal static string Connector_Description
    {
        get
        {
            return ResourceManager.GetString("Connector_Description", resourceCulture);
        }
    }

    internal static string Connector_Key
    {
        get
        {
            return ResourceManager.GetString("Connector_Key", resourceCulture);
        }
    }

    internal static string Connector_Name
    {
        get
        {
            return ResourceManager.GetString("Connector_Name", resourceCulture);
        }
    }

    internal static string Date_Format_yyyy_MM_dd_HH_mm_dd_ss_fff
    {
        get
        {
            return ResourceManager.GetString("Date_Format_yyyy_MM_dd_HH_mm_dd_ss_fff", resourceCulture);
        }
    }

    internal static string Message_Connector_Not_Configured
    {
        get
        {
            return ResourceManager.GetString("Message_Connector_Not_Configured", resourceCulture);
        }
    }

    internal static string Message_Discard_Changes
    {
        get
        {
            return ResourceManager.GetString("Message_Discard_Changes", resourceCulture);
        }
    }

    internal static string Message_Web_Service_Returned_No_Data
    {
        get
        {
            return ResourceManager.GetString("Message_Web_Service_Returned_No_Data", resourceCulture);
        }
    }

    internal static string Message_Web_Service_Returned_NULL_Data
    {
        get
        {
            return ResourceManager.GetString("Message_Web_Service_Returned_NULL_Data", resourceCulture);
        }
    }

    internal static string Title_Discard_Changes
    {
        get
        {
            return ResourceManager.GetString("Title_Discard_Changes", resourceCulture);
        }
    }

    internal static string UI_Button_Close
    {
        get
        {
            return ResourceManager.GetString("UI_Button_Close", resourceCulture);
        }
    }

    internal static string UI_Button_Save
    {
        get
        {
            return ResourceManager.GetString("UI_Button_Save", resourceCulture);
        }
    }

    internal static string UI_Call_Service
    {
        get
        {
            return ResourceManager.GetString("UI_Call_Service", resourceCulture);
        }
    }

    internal static string UI_Configuration_Tab_Return
    {
        get
        {
            return ResourceManager.GetString("UI_Configuration_Tab_Return", resourceCulture);
        }
    }

    internal static string UI_Configuration_Tab_Service
    {
        get
        {
            return ResourceManager.GetString("UI_Configuration_Tab_Service", resourceCulture);
        }
    }

    internal static string UI_Customer_Key
    {
        get
        {
            return ResourceManager.GetString("UI_Customer_Key", resourceCulture);
        }
    }

    internal static string UI_Discard_Fields
    {
        get
        {
            return ResourceManager.GetString("UI_Discard_Fields", resourceCulture);
        }
    }

    internal static string UI_Last_Run_Date
    {
        get
        {
            return ResourceManager.GetString("UI_Last_Run_Date", resourceCulture);
        }
    }

    internal static string UI_Message_Changes_Pending
    {
        get
        {
            return ResourceManager.GetString("UI_Message_Changes_Pending", resourceCulture);
        }
    }

    internal static string UI_Message_No_Changes_Pending
    {
        get
        {
            return ResourceManager.GetString("UI_Message_No_Changes_Pending", resourceCulture);
        }
    }

    internal static string UI_Name_Output_Row
    {
        get
        {
            return ResourceManager.GetString("UI_Name_Output_Row", resourceCulture);
        }
    }

    internal static string UI_Name_Output_Set
    {
        get
        {
            return ResourceManager.GetString("UI_Name_Output_Set", resourceCulture);
        }
    }

    internal static string UI_Output_File_Name
    {
        get
        {
            return ResourceManager.GetString("UI_Output_File_Name", resourceCulture);
        }
    }

    internal static string UI_Output_Folder
    {
        get
        {
            return ResourceManager.GetString("UI_Output_Folder", resourceCulture);
        }
    }

    internal static string UI_Password
    {
        get
        {
            return ResourceManager.GetString("UI_Password", resourceCulture);
        }
    }

    internal static string UI_Robust_Logging
    {
        get
        {
            return ResourceManager.GetString("UI_Robust_Logging", resourceCulture);
        }
    }

    internal static string UI_Service_URI
    {
        get
        {
            return ResourceManager.GetString("UI_Service_URI", resourceCulture);
        }
    }

    internal static string UI_SOAP_Request_Template
    {
        get
        {
            return ResourceManager.GetString("UI_SOAP_Request_Template", resourceCulture);
        }
    }

    internal static string UI_SOAP_Response_Source_Data_Table_Name
    {
        get
        {
            return ResourceManager.GetString("UI_SOAP_Response_Source_Data_Table_Name", resourceCulture);
        }
    }

    internal static string UI_Username
    {
        get
        {
            return ResourceManager.GetString("UI_Username", resourceCulture);
        }
    }
}
}
