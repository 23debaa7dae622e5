<%-- Stand-in for the DRM web service: the class is in MediaDRMService.vb, the host in Host.vb. --%>
<%@ WebService Class="MediaDRMService.MediaDRMService, MediaDRMService" %>
