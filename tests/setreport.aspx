<%@ Page Language="VB" %>
<%-- For the tests only: stands in for the report generator of the larger program. --%>
<% Session("ReportRunning") = CBool(Request("running")) %>
