// Stand-in for Redemption's safe items, which no package serves: 013_TordezoAccountingAddinsOutlook
// creates them with New, sets Item to an Outlook item and reads it through them (sender, recipients,
// e-mail address, notes) or saves it as a file. Here they read and save through the item's own Outlook
// interfaces, so whatever implements MailItem / ContactItem (the Outlook stand-in) does the work.
using System;
using Microsoft.Office.Interop.Outlook;

namespace Redemption
{
    public class SafeMailItem
    {
        public object Item { get; set; }

        private MailItem Mail
        {
            get { return (MailItem)Item; }
        }

        public string SenderName
        {
            get { return Mail.SenderName; }
        }

        public string To
        {
            get { return Mail.To; }
        }

        public void SaveAs(string Path, object Type)
        {
            Mail.SaveAs(Path, Type);
        }
    }

    public class SafeMailItemClass : SafeMailItem
    {
    }

    public class SafeContactItem
    {
        public object Item { get; set; }

        private ContactItem Contact
        {
            get { return (ContactItem)Item; }
        }

        public string Email1Address
        {
            get { return Contact.Email1Address; }
        }

        public string Email1AddressType
        {
            get { return Contact.Email1AddressType; }
        }

        public string Body
        {
            get { return Contact.Body; }
        }

        // Named MAPI properties (read for Exchange addresses) need a MAPI store, which the items here
        // do not have.
        public int GetIDsFromNames(string GUID, object ID)
        {
            throw new NotSupportedException("Named MAPI properties need a MAPI store.");
        }

        public object Fields(int PropTag)
        {
            throw new NotSupportedException("MAPI properties need a MAPI store.");
        }
    }
}
