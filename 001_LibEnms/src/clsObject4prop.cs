/*
 * Holds an identifier, a status code and two untyped values for a generic property entry.
 */
namespace LibEnms
{
    public class clsObject4prop
    {
        public object propID;
        public int propStatus;
        public object propValue1;
        public object propValue2;

        /// <summary>
        /// The ID parameter is a string, but it is stored in an object field.
        /// </summary>
        public clsObject4prop(string _propID = null, int _propStatus = 0, object _propValue1 = null, 
            object _propValue2 = null)
        {
            propID = _propID;
            propValue1 = _propValue1;
            propValue2 = _propValue2;
            propStatus = _propStatus;
        }
    }
}
