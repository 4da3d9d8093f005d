/*
 * Carries a field name and its value as event data; the constructor sets both and either can be
 * replaced later.
 */
using System;

namespace Ralberen.TouchAndGestures.Objects
{

    public class CustomEventArgs : System.EventArgs
    {
        public CustomEventArgs(string fieldname, string fieldvalue)
        {
            FieldValue = fieldvalue;
            FieldName = fieldname;
        }
        public string FieldValue { get; set; }

        public string FieldName { get; set; }
    }
}
