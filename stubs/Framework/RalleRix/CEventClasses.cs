// Framework stand-in: RalleRix.CEvent and CEvents, the events of an object (a dashboard chart's
// OnValueChanged, OnRising…). An event is a name and the actions (RalleRix.IAction, such as the
// script action GarnoVo.CScript) that Raise runs in order, handing them the properties with the
// event's custom parameters as "Params". The events are reached by their name or their 1-based
// position, and are saved as <Event Name="…"><Action Type="class">…</Action></Event>, each action
// by its class and its own serialization. Their editor is BrimeNia.CUtils.ShowEventsEditor.
using System;
using System.Collections;
using System.Collections.Generic;

namespace RalleRix
{
    public class CEventClass : CEvent, LormeVio.IXMLSerializable
    {
        readonly Tordezo.Stubs.Framework.CollectionClass _actions = new Tordezo.Stubs.Framework.CollectionClass();

        public string Name { get; set; }
        public VBA.Collection Actions { get { return _actions; } }

        public void Raise(LormeVio.CProperties Properties, ref object EventParams, ref LormeVio.CParameters CustomParams, bool ForceExecutionOnNoRecord = false)
        {
            Properties.SetProperty("Params", CustomParams);
            foreach (IAction action in _actions)
                action.Execute(Properties);
        }

        public CEvent Clone()
        {
            var clone = new CEventClass { Name = Name };
            foreach (object action in _actions)
                clone._actions.Add(action);
            return clone;
        }

        public MSXML2.IXMLDOMElement XMLSerialize(ref MSXML2.IXMLDOMElement Element)
        {
            Element.setAttribute("Name", Name);
            foreach (IAction action in _actions)
            {
                MSXML2.IXMLDOMElement node = Element.ownerDocument.createElement("Action");
                node.setAttribute("Type", action.GetType().FullName);
                var serializable = action as LormeVio._IXMLSerializable;
                Element.appendChild(serializable == null ? node : serializable.XMLSerialize(ref node));
            }
            return Element;
        }

        public void XMLDeserialize(ref MSXML2.IXMLDOMElement Element)
        {
            Name = Convert.ToString(Element.getAttribute("Name"));
            foreach (MSXML2.IXMLDOMNode child in Element.childNodes)
            {
                if (child.nodeName != "Action") continue;
                var node = (MSXML2.IXMLDOMElement)child;
                object action = Activator.CreateInstance(Type.GetType(Convert.ToString(node.getAttribute("Type")), true));
                var serializable = action as LormeVio._IXMLSerializable;
                if (serializable != null) serializable.XMLDeserialize(ref node);
                _actions.Add(action);
            }
        }

        #region Declared by the interfaces, not called: they throw
        bool _CEvent.FindFormAction(string Name) { throw new NotImplementedException(); }
        void _CEvent.UpdateFormActionName(string OldName, string NewName) { throw new NotImplementedException(); }
        void _CEvent.RemoveFormAction(string Name) { throw new NotImplementedException(); }
        #endregion
    }

    public class CEventsClass : CEvents, LormeVio.IXMLSerializable
    {
        readonly List<CEvent> _events = new List<CEvent>();

        CEvent Find(string name)
        {
            return _events.Find(e => string.Equals(e.Name, name, StringComparison.OrdinalIgnoreCase));
        }

        public CEvent this[object Index]
        {
            get
            {
                if (Index is string) return Find((string)Index);
                int position = Convert.ToInt32(Index);
                return position >= 1 && position <= _events.Count ? _events[position - 1] : null;
            }
        }

        public int Count { get { return _events.Count; } }

        public void Add(CEvent NewEvent)
        {
            _events.Add(NewEvent);
        }

        public void Remove(string EventName)
        {
            _events.Remove(Find(EventName));
        }

        public CEvents Clone()
        {
            var clone = new CEventsClass();
            foreach (CEvent item in _events)
                clone.Add(item.Clone());
            return clone;
        }

        public IEnumerator GetEnumerator()
        {
            return _events.GetEnumerator();
        }

        public MSXML2.IXMLDOMElement XMLSerialize(ref MSXML2.IXMLDOMElement Element)
        {
            foreach (CEvent item in _events)
            {
                MSXML2.IXMLDOMElement node = Element.ownerDocument.createElement("Event");
                Element.appendChild(item.XMLSerialize(ref node));
            }
            return Element;
        }

        public void XMLDeserialize(ref MSXML2.IXMLDOMElement Element)
        {
            foreach (MSXML2.IXMLDOMNode child in Element.childNodes)
            {
                if (child.nodeName != "Event") continue;
                var node = (MSXML2.IXMLDOMElement)child;
                var item = new CEventClass();
                item.XMLDeserialize(ref node);
                Add(item);
            }
        }

        #region Declared by the interfaces, not called: they throw (the events are not raised)
        bool _CEvents.DoExist(string EventName) { throw new NotImplementedException(); }
        bool _CEvents.HasActions() { throw new NotImplementedException(); }
        void _CEvents.Terminate() { throw new NotImplementedException(); }
#pragma warning disable 67
        public event __CEvents_RaisingEventEventHandler RaisingEvent;
        public event __CEvents_CanExecuteActionEventHandler CanExecuteAction;
#pragma warning restore 67
        #endregion
    }
}
