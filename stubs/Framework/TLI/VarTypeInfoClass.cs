// Framework stand-in: TypeLib Information (TLI), read by reflection (see TLIApplicationClass.cs): VarTypeInfo.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;

namespace Tordezo.Stubs.Framework
{
    /// <summary>
    /// The variant type of a .NET type; a class or interface is VT_EMPTY with its type information,
    /// as a named type is in a type library.
    /// </summary>
    public class VarTypeInfoClass : TLI.VarTypeInfo
    {
        /// <summary>
        /// VarType turns a by-ref wrapper into VT_BYREF and one array level into VT_ARRAY, so a ref
        /// string[] gives VT_BYREF | VT_ARRAY | VT_BSTR. Enums count as VT_I4. Unsigned, char and
        /// struct types fall to VT_EMPTY.
        /// </summary>
        readonly Type _type;

        public VarTypeInfoClass(Type type)
        {
            _type = type;
        }

        public TLI.TliVarType VarType
        {
            get
            {
                Type type = _type.IsByRef ? _type.GetElementType() : _type;
                TLI.TliVarType flags = _type.IsByRef ? TLI.TliVarType.VT_BYREF : 0;
                if (type.IsArray)
                {
                    flags |= TLI.TliVarType.VT_ARRAY;
                    type = type.GetElementType();
                }
                return flags | Of(type);
            }
        }

        public TLI.TypeInfo TypeInfo
        {
            get
            {
                Type type = _type.IsByRef ? _type.GetElementType() : _type;
                return Of(type) == TLI.TliVarType.VT_EMPTY ? new InterfaceInfoClass(type) : null;
            }
        }

        static TLI.TliVarType Of(Type type)
        {
            if (type == typeof(void)) return TLI.TliVarType.VT_VOID;
            if (type == typeof(object)) return TLI.TliVarType.VT_VARIANT;
            if (type.IsEnum || type == typeof(int)) return TLI.TliVarType.VT_I4;
            switch (Type.GetTypeCode(type))
            {
                case TypeCode.String: return TLI.TliVarType.VT_BSTR;
                case TypeCode.Boolean: return TLI.TliVarType.VT_BOOL;
                case TypeCode.Int16: return TLI.TliVarType.VT_I2;
                case TypeCode.Int64: return TLI.TliVarType.VT_I8;
                case TypeCode.Byte: return TLI.TliVarType.VT_UI1;
                case TypeCode.Single: return TLI.TliVarType.VT_R4;
                case TypeCode.Double: return TLI.TliVarType.VT_R8;
                case TypeCode.Decimal: return TLI.TliVarType.VT_DECIMAL;
                case TypeCode.DateTime: return TLI.TliVarType.VT_DATE;
            }
            return TLI.TliVarType.VT_EMPTY;
        }
    }
}
