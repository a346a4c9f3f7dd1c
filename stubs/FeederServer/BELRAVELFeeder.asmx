<%-- Stand-in for the feeder web service: its class is FeederServer.BELRAVELFeeder (BELRAVELFeeder.vb, built into bin/). --%>
<%@ WebService Language="VB" Class="FeederServer.BELRAVELFeeder, FeederServer" %>
