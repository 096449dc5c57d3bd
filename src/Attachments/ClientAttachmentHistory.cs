using System;
using System.Collections.Generic;
using System.Linq;
using TurboVUi;
using System.Threading;

namespace GALRITIX.Attachments
{
    /// <summary>
    /// Turns the gateway client's asynchronous history replies into blocking calls: each query
    /// resets a wait handle, sends, and waits up to two seconds for the matching reply handler to
    /// set it.
    /// </summary>
    public class ClientAttachmentHistory
    {
        private TurboVUi_Gateway_Client client;

        /// <summary>
        /// One handle per reply kind, so a most-recent reply never releases a waiter on a ranged
        /// history query and the reverse.
        /// </summary>
        private ManualResetEvent queryReplyEvent;
        private ManualResetEvent queryMostRecentReplyEvent;

        GWAttachmentHistoryEventV2[] replyMsgAttachment = null;
        GWAttachmentHistoryEventV2[] replyMostRecentMsgAttachment = null;

        public ClientAttachmentHistory(TurboVUi_Gateway_Client client)
        {
            queryReplyEvent = new ManualResetEvent(false);
            queryMostRecentReplyEvent = new ManualResetEvent(false);

            this.client = client;

            RegisterEvents();
        }

        ~ClientAttachmentHistory()
        {
            UnregisterEvents();
        }

        private void RegisterEvents()
        {
            client.OnQueryHistoryReply += Client_OnQueryHistoryReply;
            client.OnQueryMostRecentHistoryReply += Client_OnQueryMostRecentHistoryReply;
        }

        private void Client_OnQueryMostRecentHistoryReply(GWAttachmentHistoryEventV2[] attachment)
        {
            replyMostRecentMsgAttachment = attachment;
            queryMostRecentReplyEvent.Set();
        }

        /// <summary>
        /// Only attachment-filtered replies are taken; replies for other filters are ignored and
        /// leave the waiter to time out.
        /// </summary>
        private void Client_OnQueryHistoryReply(DateTime start, User user, bool searchForward, uint maxItemsToReturn, QueryHistoryFilter Filter, GWAttachmentHistoryEventV2[] attachment)
        {
            if (Filter == QueryHistoryFilter.Attachment)
            {
                replyMsgAttachment = attachment;
                queryReplyEvent.Set();
            }
        }

        public List<GWAttachmentHistoryEventV2> GetPermanentFileAttachmentList(int count)
        {
            bool result = SendPermanentFileAttachmentList(count);

            // A timed-out wait or a null reply both yield an empty list rather than null.
            if (result == true && replyMsgAttachment != null)
            {
                List<GWAttachmentHistoryEventV2> list = replyMsgAttachment.OrderByDescending(a => a.timestamp).ToList();
                return LimitAttachmentHistoryListRemoveDuplicates(list, count);
            }

            return new List<GWAttachmentHistoryEventV2>();
        }

        public List<GWAttachmentHistoryEventV2> GetLastAttachmentList(User user, int count, bool isPermanent)
        {
            //other apps will confuse the count of attachments sent. DateTime.Now will not be enough. 
            bool result = sendLastAttachment(user, isPermanent);

            if (result == true && replyMsgAttachment != null)
            {
                List<GWAttachmentHistoryEventV2> list = replyMsgAttachment.OrderByDescending(a => a.timestamp).ToList();
                return LimitAttachmentHistoryListRemoveDuplicates(list, count);
            }

            return new List<GWAttachmentHistoryEventV2>();
        }

        /// <summary>
        /// Duplicates are only detected between neighbours, so the input must already be sorted
        /// (callers sort by timestamp descending) for equal name and size entries to sit together.
        /// Example: names A,A,B with equal sizes and count 2 give A,B.
        /// </summary>
        public List<GWAttachmentHistoryEventV2> LimitAttachmentHistoryListRemoveDuplicates(List<GWAttachmentHistoryEventV2> originalList, int count)
        {
            List<GWAttachmentHistoryEventV2> limitedList = new List<GWAttachmentHistoryEventV2>();
            int currentNumberOfRecords = 0;

            string prevName = "";
            long prevSize = 0;

            //Remove duplicate attachment histories.
            foreach (var item in originalList)
            {
                // The first item is compared against an empty name and size 0, so an entry with an
                // empty file name and size 0 at the head is dropped.
                if (item.fileName != prevName || item.fileSize != prevSize)
                {
                    limitedList.Add(item);

                    currentNumberOfRecords++;
                    // A count of zero or less still returns the first distinct entry, because the
                    // check runs after the add.
                    if (currentNumberOfRecords >= count) { break; }
                }
                // The previous values advance for skipped duplicates too, so a run of any length
                // collapses to its first entry.
                prevName = item.fileName;
                prevSize = item.fileSize;
            }

            return limitedList;
        }

        private bool SendPermanentFileAttachmentList(int count)
        {
            // 25 is the fallback when count is zero or negative; a positive count is both the
            // server limit and the local cap.
            uint maxEntriesToFetch = 25;
            if (count > 0)
            {
                maxEntriesToFetch = (uint)count;
            }

            // DateTime.MinValue with forward search and an unknown user asks for the oldest
            // permanent entries from the very start.
            return sendLastAttachment(DateTime.MinValue, User.CreateUnknownId(), true, maxEntriesToFetch, true);
        }

        private bool sendLastAttachment(User user, bool isPermanent)
        {
            // DateTime.MaxValue with backward search starts from the newest entries.
            return sendLastAttachment(DateTime.MaxValue, user, false, 10, isPermanent); //10 max limit is due to datagram size.
        }

        private bool sendLastAttachment(DateTime start, User user, bool searchForward, uint maxItemsToReturn, bool isPermanent)
        {
            //must leave searchforward to false otherwise attachments may not appear in the list!
            QueryHistoryMsg msg = new QueryHistoryMsg(start, user, searchForward, maxItemsToReturn, isPermanent);
            msg.Filter = QueryHistoryFilter.Attachment;

            // Cleared before sending so a late reply from an earlier query cannot be mistaken for
            // this one's result if the wait times out.
            replyMsgAttachment = null;

            // Reset must come before SendObject; resetting afterwards could erase a reply that
            // arrived in between.
            queryReplyEvent.Reset();

            client.SendObject(msg);

            return queryReplyEvent.WaitOne(TimeSpan.FromSeconds(2));
        }

        public List<GWAttachmentHistoryEventV2> GetMostRecentAttachmentList(int count)
        {
            bool result = sendMostRecentAttachment();

            if (result == true && replyMostRecentMsgAttachment != null)
            {
                List<GWAttachmentHistoryEventV2> list = replyMostRecentMsgAttachment.OrderByDescending(a => a.timestamp).ToList();
                return LimitAttachmentHistoryListRemoveDuplicates(list, count);
            }

            return new List<GWAttachmentHistoryEventV2>();
        }

        private bool sendMostRecentAttachment()
        {
            QueryMostRecentHistoryMsg msg = new QueryMostRecentHistoryMsg();
            msg.Filter = QueryHistoryFilter.Attachment;

            replyMostRecentMsgAttachment = null;

            queryMostRecentReplyEvent.Reset();

            client.SendObject(msg);

            return queryMostRecentReplyEvent.WaitOne(TimeSpan.FromSeconds(2));
        }

        private void UnregisterEvents()
        {
            client.OnQueryHistoryReply -= Client_OnQueryHistoryReply;
            client.OnQueryMostRecentHistoryReply -= Client_OnQueryMostRecentHistoryReply;
        }
    }
}
