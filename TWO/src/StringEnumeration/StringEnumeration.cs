namespace TWO.StringEnumeration
{
    /// <summary>
    /// A fixed set of string constants, declared as shared instances of a derived class.
    /// </summary>
    public class StringEnumeration<T> : IStringEnumeration
    {
        private readonly string _value;

        protected StringEnumeration(string stringConstant)
        {
            _value = stringConstant;
        }

        public override string ToString()
        {
            return _value;
        }

        public static implicit operator string(StringEnumeration<T> value)
        {
            return value == null ? null : value._value;
        }
    }
}
