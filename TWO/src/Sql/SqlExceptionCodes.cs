#region


#endregion

namespace TWO.Sql
{
    /// <summary>
    /// These exceptions are certain Code which SqlException object is reporting which do not actually mean there is a problem.
    /// The insert was successful if one of these codes is encountered that records are not actually corruptted
    /// </summary>
    public enum SqlExceptionCodes
    {
        UserLoginNotExist = 15198
    }
}
