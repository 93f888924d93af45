// Framework stand-in: GarnoVo.CScript, the core's script action. The core runs a script (VBScript,
// as 040's editor writes it) in a host script engine that is not here. This runs plainly the subset
// below, on the parameters that Execute is handed in "Params" (Data, Application…), each a name in
// the script, and keeps as ReturnValue what the script gave the name ReturnValue:
//   statements one a line or separated by ":"; comments (' and Rem); Dim; "[Set] name = expression";
//   expressions of string and number literals, True, False, Nothing, names (a name never given is
//   Empty), members of objects reached late-bound (object.Member, object.Method(arguments)),
//   parentheses and the operators &, +, -, *, /.
// Anything else is an error of the script.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Reflection;
using System.Text.RegularExpressions;
using LormeVio;

namespace GarnoVo
{
    public class CScriptClass : CScript, RalleRix.IAction
    {
        public string Script { get; set; }
        public object ReturnValue { get; private set; }
        public string Name { get; set; }

        public bool Execute(CProperties Properties)
        {
            var names = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
            CParameters parameters = Properties == null ? null : Properties.GetProperty("Params", null) as CParameters;
            if (parameters != null)
                foreach (CParameterClass parameter in parameters)
                    names[parameter.Name] = parameter.Value;
            foreach (string line in Regex.Split(Regex.Replace(Script ?? "", @"[ \t]_[ \t]*\r?\n", " "), @"\r?\n"))
                foreach (string statement in Statements(line))
                    new Statement(statement, names).Run();
            object value;
            names.TryGetValue("ReturnValue", out value);
            ReturnValue = value;
            return true;
        }

        /// <summary>Saved as the element's Name attribute and the script as its text (an event's action).</summary>
        public MSXML2.IXMLDOMElement XMLSerialize(ref MSXML2.IXMLDOMElement Element)
        {
            Element.setAttribute("Name", Name);
            Element.text = Script;
            return Element;
        }

        public void XMLDeserialize(ref MSXML2.IXMLDOMElement Element)
        {
            Name = Convert.ToString(Element.getAttribute("Name"));
            Script = Element.text;
        }

        /// <summary>The statements of a line, split at the ":" outside strings, without the comment.</summary>
        static IEnumerable<string> Statements(string line)
        {
            foreach (Match part in Regex.Matches(line, @"((""[^""]*"")|[^"":'])*"))
            {
                string statement = part.Value.Trim();
                if (statement.Length > 0 && !Regex.IsMatch(statement, @"^Rem(\s|$)", RegexOptions.IgnoreCase))
                    yield return statement;
                if (part.Index + part.Length < line.Length && line[part.Index + part.Length] == '\'')
                    yield break;
            }
        }

        /// <summary>One statement, read token by token.</summary>
        class Statement
        {
            readonly List<string> _tokens = new List<string>();
            readonly Dictionary<string, object> _names;
            int _at;

            public Statement(string text, Dictionary<string, object> names)
            {
                _names = names;
                foreach (Match token in Regex.Matches(text, @"""([^""]|"""")*""|\d+(\.\d+)?|[A-Za-z_]\w*|\S"))
                    _tokens.Add(token.Value);
            }

            string Next { get { return _at < _tokens.Count ? _tokens[_at] : ""; } }

            bool Take(string token)
            {
                if (!string.Equals(Next, token, StringComparison.OrdinalIgnoreCase))
                    return false;
                _at++;
                return true;
            }

            Exception Error()
            {
                return new InvalidOperationException("Syntax error near '" + Next + "' in: " + string.Join(" ", _tokens));
            }

            public void Run()
            {
                if (Take("Dim"))
                    return;
                // Set is optional and changes nothing here, so an object can be assigned without
                // it and a plain value with it. VBScript requires Set to assign an object and
                // raises "Object required" when Set is given a plain value.
                Take("Set");
                string name = Next;
                if (!Regex.IsMatch(name, @"^[A-Za-z_]\w*$"))
                    throw Error();
                _at++;
                if (!Take("="))
                    throw Error();
                object value = Concatenation();
                if (_at < _tokens.Count)
                    throw Error();
                _names[name] = value;
            }

            object Concatenation()
            {
                object value = Sum();
                while (Take("&"))
                    value = Convert.ToString(value, CultureInfo.InvariantCulture) + Convert.ToString(Sum(), CultureInfo.InvariantCulture);
                return value;
            }

            object Sum()
            {
                object value = Product();
                for (string op = Next; op == "+" || op == "-"; op = Next)
                {
                    _at++;
                    object right = Product();
                    if (op == "+" && value is string && right is string)
                        value = (string)value + (string)right;
                    else
                        value = op == "+" ? Number(value) + Number(right) : Number(value) - Number(right);
                }
                return value;
            }

            object Product()
            {
                object value = Unary();
                for (string op = Next; op == "*" || op == "/"; op = Next)
                {
                    _at++;
                    // Division by zero gives Infinity or NaN here, as double division does, where
                    // VBScript raises a "Division by zero" error.
                    value = op == "*" ? Number(value) * Number(Unary()) : Number(value) / Number(Unary());
                }
                return value;
            }

            object Unary()
            {
                return Take("-") ? (object)(-Number(Unary())) : Primary();
            }

            static double Number(object value)
            {
                // True converts to 1 here, where VBScript's True is -1, so True + 1 gives 2 here
                // and 0 in VBScript.
                return value == null ? 0 : Convert.ToDouble(value, CultureInfo.InvariantCulture);
            }

            object Primary()
            {
                string token = Next;
                _at++;
                if (token == "(")
                {
                    object value = Concatenation();
                    if (!Take(")"))
                        throw Error();
                    return value;
                }
                if (token.StartsWith("\""))
                    return token.Substring(1, token.Length - 2).Replace("\"\"", "\"");
                if (char.IsDigit(token, 0))
                    return token.Contains(".") ? (object)double.Parse(token, CultureInfo.InvariantCulture) : int.Parse(token, CultureInfo.InvariantCulture);
                if (string.Equals(token, "True", StringComparison.OrdinalIgnoreCase)) return true;
                if (string.Equals(token, "False", StringComparison.OrdinalIgnoreCase)) return false;
                if (string.Equals(token, "Nothing", StringComparison.OrdinalIgnoreCase)) return null;
                if (!Regex.IsMatch(token, @"^[A-Za-z_]\w*$"))
                {
                    _at--;
                    throw Error();
                }
                object target;
                _names.TryGetValue(token, out target);
                while (Take("."))
                {
                    string member = Next;
                    _at++;
                    var arguments = new List<object>();
                    if (Take("("))
                        if (!Take(")"))
                        {
                            do arguments.Add(Concatenation()); while (Take(","));
                            if (!Take(")"))
                                throw Error();
                        }
                    if (target == null)
                        throw new InvalidOperationException("Object required: '" + token + "'");
                    target = target.GetType().InvokeMember(member, BindingFlags.InvokeMethod | BindingFlags.GetProperty | BindingFlags.Public | BindingFlags.Instance | BindingFlags.IgnoreCase, null, target, arguments.ToArray());
                }
                return target;
            }
        }

        #region Declared by the interfaces, not called: they throw
        void global::GarnoVo._CScript.UpdateVersion() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::GarnoVo._CScript.ValidateScript(global::System.String Script, global::System.Boolean Run) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::GarnoVo._CScript.ValidateScriptSilent(global::System.String Script, ref global::System.String Message) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::GarnoVo._CScript.ShowEditor(global::GarnoVo.ScriptMode Mode, global::LormeVio.CProperties Properties, global::EvmeVio.ISection Section, global::EvmeVio.ISections Sections) { throw new global::System.NotImplementedException(); }
        global::System.Object global::EvmeVio._IExpression.Evaluate(global::EvmeVio.ISection Section) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::EvmeVio._IExpression.ShowEditor(global::EvmeVio.ISection Section, global::EvmeVio.ISections Sections) { throw new global::System.NotImplementedException(); }
        global::EvmeVio.EvaluationResultEnum global::EvmeVio._IExpressionCondition.Evaluate(global::EvmeVio.ISection Section) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::EvmeVio._IExpressionCondition.ShowEditor(global::EvmeVio.ISection Section, global::EvmeVio.ISections Sections) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._IAction.ShowEditor(ref global::System.Boolean AutoCompleted, global::LormeVio.CProperties Properties) { throw new global::System.NotImplementedException(); }
        global::BelraRen.EvaluationResultEnum global::BelraRen._ICondition.Evaluate(ref global::BelraRen._IDesignerObject DesignerObject, ref global::LormeVio.CProperties Properties, global::EvmeVio.ISection Section) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::BelraRen._ICondition.ShowEditor(ref global::LormeVio.CProperties Properties) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix.IAction.Description { get { throw new global::System.NotImplementedException(); } }
        global::RalleRix.SupportedObjectsEnum global::RalleRix.IAction.SupportedObjects { get { throw new global::System.NotImplementedException(); } }
        #endregion
    }
}
