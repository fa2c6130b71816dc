<% foreach (string k in Session.Keys) Response.Write(k + "=" + Session[k].ToString() + ";"); Session.Abandon(); Response.Write(Session.Timeout); %>
