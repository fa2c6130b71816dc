<% foreach (string k in Session.Keys) Response.Write(k + "=" + Session[k] + ";"); Session.Abandon(); Response.Write(Session.Timeout); %>
