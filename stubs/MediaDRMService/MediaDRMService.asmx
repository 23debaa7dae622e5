<%@ WebService Class="MediaDRMService.MediaDRMService, MediaDRMService" %>
